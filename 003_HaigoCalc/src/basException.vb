''' <summary>
''' Catches exceptions that no code handles. Both handlers send the exception to ShowErrorMessage
''' and then stop the process with End. ShowErrorMessage builds one report from the machine name, IP
''' address, program name, version, message and stack trace. It writes the report to a file in My
''' Documents and shows it modally in frmException, so End runs only after the user closes that
''' dialog.
''' </summary>
Module basException
    Public Sub subSetException()

        '例外が発生した時、イベントハンドラ（Application_ThreadException）を呼び出す
        AddHandler Application.ThreadException, AddressOf Application_ThreadException 'Windowsフォーム用 
        ' Thread.GetDomain is the current AppDomain, whose event also sees exceptions from threads
        ' outside the forms message loop. Calling this Sub again would attach each handler a
        ' second time.
        AddHandler Threading.Thread.GetDomain.UnhandledException, AddressOf Application_UnhandledException 'Windowsフォーム以外用

    End Sub

    Public Sub Application_ThreadException(ByVal sender As Object, ByVal e As System.Threading.ThreadExceptionEventArgs)
        'キャッチしなかった例外が発生した時の処理

        'エラーメッセージの表示
        ShowErrorMessage(e.Exception)

        'アプリケーションの終了
        End

    End Sub

    Public Sub Application_UnhandledException(ByVal sender As Object, ByVal e As System.UnhandledExceptionEventArgs)
        'NewThreadの処理で発生した例外の処理、例外の種類により、終了しないことがある。

        Dim ex As Exception = CType(e.ExceptionObject, Exception)

        ' The report and End happen only for a non-Nothing exception object; otherwise the handler
        ' returns without doing anything.
        If ex IsNot Nothing Then
            'エラーメッセージの表示
            ShowErrorMessage(ex)

            'アプリケーションの終了
            End
        End If
    End Sub

    Public Sub ShowErrorMessage(ByVal ex As Exception)

        Dim strComp As String = System.Environment.MachineName
        Dim IpAddress As String = funcGetIpAddress(strComp)
        Dim strAssyName As String
        Dim stVer As String = My.Application.Info.Version.ToString
        ' Under a ClickOnce install, the deployment version replaces the assembly version and is
        ' joined as Major.Minor.Build.Revision.
        If System.Deployment.Application.ApplicationDeployment.IsNetworkDeployed Then
            With System.Deployment.Application.ApplicationDeployment.CurrentDeployment.CurrentVersion
                stVer = .Major.ToString & "." & .Minor.ToString & "." & .Build.ToString & "." & .Revision.ToString
            End With
        End If

        strAssyName = My.Application.Info.AssemblyName

        '例外時のメッセージ
        Dim strErrorMsg As String = "システムエラーが発生しました、この画面を閉じずにシステム担当者に連絡してください。" & vbCrLf & vbCrLf _
        & "■発生日時 : " & Format(Now, "yyyy/MM/dd HH:mm:ss ") & vbCrLf & "■発生端末 : " & strComp & " (" & IpAddress & ")" & vbCrLf _
        & "■プログラム : " & strAssyName & " Ver." & stVer & vbCrLf _
        & "■エラー内容 : " & ex.Message & vbCrLf _
        & "■スタックトレース" & vbCrLf & ex.StackTrace

        '___________________________ Add CheckNo 0020 20130218 Start
        'エラーログ出力
        subWriteError(strErrorMsg)
        '___________________________ Add CheckNo 0020 20130218 End

        'メッセージの表示
        Dim objfrmMessage As New frmException(strErrorMsg)
        objfrmMessage.ShowDialog()
    End Sub

    Private Sub subWriteError(ByVal strMessage As String)

        'エラーログを出力
        Try
            Dim strFilePath As String = System.Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\\" & My.Application.Info.AssemblyName
            ' The file name is the assembly name with Error.log appended, and FileMode.Create
            ' overwrites any old file, so it holds only the latest report.
            strFilePath = strFilePath & "Error.log"

            Dim fs As New System.IO.FileStream(strFilePath, IO.FileMode.Create)
            Dim sw As New System.IO.StreamWriter(fs)
            sw.WriteLine(strMessage)
            sw.Close()

        Catch expEx As Exception
            ' A failed log write goes only to debug output, so the error dialog still appears.
            Debug.Print(expEx.Message)
        End Try

    End Sub

    Private Function funcGetIpAddress(ByVal strCompName As String) As String
        Dim strResult As String = ""
        Dim objIpHostEntry As Net.IPHostEntry = Net.Dns.GetHostEntry(strCompName)
        ' Takes the last entry of the addresses DNS returns for the machine name.
        Dim objIpAddress As Net.IPAddress = objIpHostEntry.AddressList(objIpHostEntry.AddressList.Length - 1)
        strResult = objIpAddress.ToString()
        Return strResult
    End Function
End Module
