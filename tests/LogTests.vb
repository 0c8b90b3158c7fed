Imports System.Windows.Forms
Imports RALNONO.Common.Sys

' clsLog joins its paths with "\"; run with MONO_IOMAP=all so they land in the temp folder.
Public Class LogTests
    Implements IDisposable
    Private ReadOnly dir As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    Public Sub New()
        Directory.CreateDirectory(dir)
    End Sub
    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.Delete(dir, True)
    End Sub

    <Fact>
    Public Sub WritesLinesAndKeepsListAtMaxPlusOne()
        Dim log As New clsLog(dir, "App")
        Dim lb As New ListBox()
        log.subSetListBox(lb, 2)
        For i = 1 To 4
            log.LogOut("line", i)
        Next
        log.ErrorOut("bad")
        Dim lines = File.ReadAllLines(dir & "\App.Log")
        Assert.Equal(5, lines.Length)
        Assert.Matches("^ \d\d/\d\d \d\d:\d\d:\d\d line 1$", lines(0))
        Assert.StartsWith("*", lines(4))
        Assert.Equal(3, lb.Items.Count)
        Assert.EndsWith("line 3", CStr(lb.Items(0)))
        Assert.Equal(lines(4), CStr(lb.Items(2)))
        Assert.Equal(2, lb.SelectedIndex)
    End Sub

    <Fact>
    Public Sub NewDayMovesLogToSlotOne()
        Dim cur = dir & "\App.Log"
        File.WriteAllText(cur, "old" & vbCrLf)
        File.WriteAllText(dir & "\App1.Log", "older" & vbCrLf)
        File.SetLastWriteTime(cur, Now.AddDays(-1))
        Dim log As New clsLog(dir, "App")
        log.LogOut("today")
        Assert.Equal("old", File.ReadAllText(dir & "\App1.Log").Trim())
        Assert.Equal("older", File.ReadAllText(dir & "\App2.Log").Trim())
        Assert.EndsWith("today", File.ReadAllText(cur).Trim())
        Assert.DoesNotContain("old", File.ReadAllText(cur))
    End Sub

    ' The program's three-argument logger keeps its own count at start-up (2: App1 to App2, no App3), and a day
    ' change with the current log gone writes a fresh one instead of failing on each later line.
    <Fact>
    Public Sub NewDayKeepsRequestedCountAndSurvivesMissingLog()
        Dim cur = dir & "\App.Log"
        For Each f In {"App", "App1", "App2"}
            File.WriteAllText(dir & "\" & f & ".Log", f & vbCrLf)
        Next
        File.SetLastWriteTime(cur, Now.AddDays(-1))
        Dim log As New clsLog(2, dir, "App")
        Assert.Equal({"App", "App1"}, {File.ReadAllText(dir & "\App1.Log").Trim(), File.ReadAllText(dir & "\App2.Log").Trim()})
        Assert.False(File.Exists(dir & "\App3.Log"))
        GetType(clsLog).GetField("dtLast", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(log, Now.AddDays(-1))
        log.LogOut("today")
        log.LogOut("later")
        Assert.Equal(2, File.ReadAllLines(cur).Length)
    End Sub
End Class
