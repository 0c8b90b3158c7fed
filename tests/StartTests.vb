Imports System.Windows.Forms
Imports RALNONO.Common.Sys
Imports HaigoCalc

' Changes the working folder, so it runs alone.
<CollectionDefinition("Start", DisableParallelization:=True)>
Public Class StartCollection
End Class

' The program's start (basMain.funcSystemInitialize) with the tests' App.config: DBNAME HaigoCalc.db and
' LogFolder "." in the working folder, here a new folder per test; DEBUG 1.
<Collection("Start")>
Public Class StartTests
    Implements IDisposable
    Private ReadOnly dir As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    Private ReadOnly cwd As String = Environment.CurrentDirectory
    Private ReadOnly sys As New clsSystem(False)

    Public Sub New()
        Directory.CreateDirectory(dir)
        Environment.CurrentDirectory = dir
    End Sub
    Public Sub Dispose() Implements IDisposable.Dispose
        sys.db?.disConnectDatabase()
        Environment.CurrentDirectory = cwd
        Directory.Delete(dir, True)
    End Sub

    ' basMain is a Friend module of HaigoCalc.exe; calls it as frmHaigoList's Load does, and closes any
    ' message box it shows, giving back that box's title.
    Private Function Initialize(ByRef shown As String) As Boolean
        Dim title As String = Nothing
        Dim t As New Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray()
                                   title = f.Text : f.Close()
                               Next
                           End Sub
        t.Start()
        Dim init = GetType(clsLicense).Assembly.GetType("HaigoCalc.basMain").GetMethod("funcSystemInitialize")
        Dim result = CBool(init.Invoke(Nothing, {sys, ""}))
        t.Stop()
        shown = title
        Return result
    End Function

    <Fact>
    Public Sub InitializeReadsSettingsAndConnects()
        NewDb(dir)
        Dim shown As String = Nothing
        Assert.True(Initialize(shown))
        Assert.Null(shown)
        Assert.Equal(1, sys.flgDebug)
        Assert.Equal("0", sys.db.DLookup("COUNT(*)", "M製品", "1=1"))
        Assert.Contains(Directory.GetFiles(dir, "*.Log"), Function(f) File.ReadAllText(f).Contains("==========< Start "))
    End Sub

    <Fact>
    Public Sub InitializeWithoutDatabaseShowsErrorAndFails()
        Dim shown As String = Nothing
        Assert.False(Initialize(shown))
        Assert.Equal("試験室管理", shown)
    End Sub

    ' The code is the GUID's last part: the test's own made-up GUID, not the program's.
    <Fact>
    Public Sub LicenseCheckIgnoresCaseAndRefusesOtherCode()
        sys.strSysGuid = "00000000-0000-0000-0000-00000000abcd"
        Dim lic As New clsLicense(sys)
        Assert.True(lic.funcCheckLicense("00000000AbCd"))
        Assert.False(lic.funcCheckLicense("00000000abce"))
    End Sub
End Class
