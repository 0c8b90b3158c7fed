' Gathers facts about the running program and machine when constructed: start time, machine name
' and one IP address, assembly name, version and GUID, executable folder, name and version, and
' the deployment version when network-deployed. The prop, log and db fields are only slots that
' neither constructor sets, and the second constructor sets the demo flag after the full first one
' runs.
Imports System.Net
Imports System.Environment
Imports System.Reflection
Imports System.Runtime.InteropServices


Public Class clsSystem
    '
    ' Initialize
    '
    Public prop As clsIniFile
    Public log As clsLog
    Public db As clsDb
    Public flgDemo As Boolean


    '
    ' Connect server
    '
    Public strIpAddress As String
    Public strCompName As String

    '
    ' Connect Exec File Path
    '
    Public strExecPath As String
    Public strExecName As String
    Public strExecVersion As String
    Public strAppName As String
    Public strAppVersion As String
    Public strSysVersion As String
    Public strStartTime As String
    Public strMyFolder As String = Environment.GetFolderPath(SpecialFolder.MyDocuments)
    '
    ' Debug Flag
    '
    Public flgDebug As Integer = 0
    Public strDefaultIniFile As String = ""
    Public strSysGuid As String = ""


    Sub New()
        Dim attr As GuidAttribute

        '
        ' インスタンス作成時刻を取得
        '
        strStartTime = Now


        '
        ' コンピュータの情報(メインフレームの場合、これだけ)
        '
        strCompName = Environment.MachineName()
        strIpAddress = funcGetIpAddress(strCompName)

        '
        ' GUIDの取得
        '
        Dim asm As Assembly = System.Reflection.Assembly.GetExecutingAssembly()
        strAppVersion = asm.GetName().Version.ToString()
        strAppName = asm.GetName().Name
        ' The assembly must carry a GuidAttribute; without one, attr is Nothing and reading Value
        ' fails.
        attr = DirectCast(Attribute.GetCustomAttribute(asm, GetType(GuidAttribute)), GuidAttribute)


        strSysGuid = DirectCast(attr, GuidAttribute).Value

        '
        ' 実行関連の情報の格納
        '
        strExecPath = My.Application.Info.DirectoryPath
        strExecName = My.Application.Info.AssemblyName
        strExecVersion = My.Application.Info.Version.ToString
        strSysVersion = ""
        ' Outside a network deployment, strSysVersion stays empty.
        If Deployment.Application.ApplicationDeployment.IsNetworkDeployed Then
            With Deployment.Application.ApplicationDeployment.CurrentDeployment.CurrentVersion
                strSysVersion = .Major.ToString & "." & .Minor.ToString & "." & .Build.ToString & "." & .Revision.ToString
            End With
        End If

    End Sub

    Sub New(ByVal _flgDemo As Boolean)
        MyClass.New()
        flgDemo = _flgDemo
    End Sub

    '
    ' Excel Work File
    '
    ' 2009/01/10
    '
    Public Function funcGetExcelFile() As String
        ' An executable named Tool gives My Documents\ToolExport.XLS.
        Return strMyFolder & "\" & strExecName & "Export.XLS"
    End Function
    Private Function funcGetIpAddress(ByVal strCompName As String) As String
        Dim strIpAddress As String = ""
        With Dns.GetHostEntry(strCompName)
            ' The last entry of the resolved address list is taken; a failed lookup or an empty
            ' list throws, and the constructor fails with it.
            Dim ipAddr As IPAddress = .AddressList(.AddressList.Length - 1)
            strIpAddress = ipAddr.ToString
        End With
        Return strIpAddress
    End Function
    Public Sub subMakeApplicationEnvironment()

    End Sub


End Class
