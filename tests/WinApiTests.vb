Imports System.Windows.Forms
Imports RALNONO.Common.Sys

' Windows API calls of RALNONO.Common.Sys (clsIniFile, clsForm) served by stubs/winapi; clsFunctionKeys on a live form.
Public Class WinApiTests
    ''' <summary>
    ''' Writes the text to a new temporary file in the given encoding and returns its path, so each
    ''' test parses a real file on disk.
    ''' </summary>
    Private Function IniFile(text As String, enc As Text.Encoding) As String
        Dim path = IO.Path.GetTempFileName()
        IO.File.WriteAllText(path, text, enc)
        Return path
    End Function

    <Fact>
    Public Sub IniFileReadsValuesAndKeepsDefaults()
        ' DBNAME also appears under [Other] and with different case and padding under [System], so
        ' the expected "haigo.db" requires the lookup to be section-scoped, case-insensitive on
        ' the key and trimmed.
        Dim path = IniFile("; settings" & vbCrLf & "[Other]" & vbCrLf & "DBNAME=wrong" & vbCrLf &
                           "[System]" & vbCrLf & " dbname = haigo.db " & vbCrLf & "Count=12" & vbCrLf & "Bad=abc" & vbCrLf & "Out=a.csv" & vbCrLf,
                           New Text.UTF8Encoding(False))
        Dim ini As New clsIniFile
        ini.addProperty("System", "DBNAME", "x.db", clsIniFile.propertyType.TYPE_STRING)
        ini.addProperty("System", "Count", "1", clsIniFile.propertyType.TYPE_INTEGER)
        ini.addProperty("System", "Bad", "5", clsIniFile.propertyType.TYPE_INTEGER)
        ini.addProperty("System", "Missing", "dflt", clsIniFile.propertyType.TYPE_STRING)
        ini.addProperty("Nowhere", "Count", "7", clsIniFile.propertyType.TYPE_INTEGER)
        ini.addProperty("System", "Out", "", clsIniFile.propertyType.TYPE_FILE)
        ini.parseIniFile(path)
        Assert.Equal("haigo.db", ini.funcGetStringVal("System", "DBNAME"))
        Assert.Equal(12, ini.funcGetIntegerVal("System", "Count"))
        ' "abc" is not an integer, so the registered default 5 is expected instead.
        Assert.Equal(5, ini.funcGetIntegerVal("System", "Bad"))
        Assert.Equal("dflt", ini.funcGetStringVal("System", "Missing"))
        ' The [Nowhere] section is absent from the file, so its key keeps the default 7.
        Assert.Equal(7, ini.funcGetIntegerVal("Nowhere", "Count"))
        ' A TYPE_FILE value given as a bare name is expected to resolve against the executable's
        ' folder, e.g. "a.csv" becomes that folder & "\a.csv".
        Assert.Equal(IO.Path.GetDirectoryName(Application.ExecutablePath) & "\a.csv", ini.funcGetStringVal("System", "Out"))
    End Sub

    <Fact>
    Public Sub IniFileInShiftJisReadsJapaneseCutToBuffer()
        ' Code page 932 is Shift-JIS; the 200-character value checks that an over-long entry comes
        ' back as only its first 127 characters.
        Dim path = IniFile("[Sys]" & vbCrLf & "Name=配合計算" & vbCrLf & "Long=" & New String("x"c, 200) & vbCrLf, Text.Encoding.GetEncoding(932))
        Dim ini As New clsIniFile
        ini.addProperty("Sys", "Name", "", clsIniFile.propertyType.TYPE_STRING)
        ini.addProperty("Sys", "Long", "", clsIniFile.propertyType.TYPE_STRING)
        ini.parseIniFile(path)
        Assert.Equal("配合計算", ini.funcGetStringVal("Sys", "Name"))
        Assert.Equal(New String("x"c, 127), ini.funcGetStringVal("Sys", "Long"))
    End Sub

    ' clsSystem's constructor needs System.Deployment's ApplicationDeployment, which Mono lacks, so the
    ' fields clsForm reads are set on an uninitialized instance.
    Private Function DemoSystem() As clsSystem
        ' Skipping the constructor leaves every other field at Nothing, zero or False.
        Dim sys = DirectCast(Runtime.Serialization.FormatterServices.GetUninitializedObject(GetType(clsSystem)), clsSystem)
        sys.flgDemo = True : sys.strSysVersion = "" : sys.strExecName = "HaigoCalc" : sys.strExecVersion = "1.0" : sys.strCompName = "pc"
        Return sys
    End Function

    <Fact>
    Public Sub FormOpensWithCloseRemovedFromSystemMenu()
        Using frm As New Form
            Dim cf As New clsForm(DemoSystem(), frm)
            frm.Show()
            Application.DoEvents()
            ' flgDemo is True, so the title is expected to end with the trial-version suffix.
            Assert.EndsWith(" (試用版)", frm.Text)
            ' Passing False reads the form's current system menu rather than resetting it, so the
            ' count reflects clsForm's change.
            Assert.Equal(6, clsForm.GetMenuItemCount(clsForm.GetSystemMenu(frm.Handle, False)))
        End Using
    End Sub

    ' A text box that takes a key the way Windows delivers it (WM_KEYDOWN to the focused control).
    Private Class KeyBox
        Inherits TextBox
        Sub Press(k As Keys)
            ' WParam carries the key code, since Keys values match Windows virtual-key codes;
            ' calling WndProc directly handles the key synchronously, without the message queue.
            Dim m = Message.Create(Handle, &H100, New IntPtr(k), IntPtr.Zero)
            WndProc(m)
        End Sub
    End Class

    <Fact>
    Public Sub FunctionKeyClicksItsButtonOnly()
        Using frm As New Form, b3 As New Button, box As New KeyBox
            Dim clicks = 0
            AddHandler b3.Click, Sub() clicks += 1
            frm.Controls.Add(b3) : frm.Controls.Add(box)
            Dim keys As New clsFunctionKeys(frm)
            keys.subSetKey(3, b3)
            ' Showing the form creates the handles that Press needs before any key is sent.
            frm.Show() : Application.DoEvents()
            box.Press(Windows.Forms.Keys.F3)
            Assert.Equal(1, clicks)
            box.Press(Windows.Forms.Keys.F4)
            ' F4 has no button assigned, so the count must stay 1.
            Assert.Equal(1, clicks)
        End Using
    End Sub
End Class
