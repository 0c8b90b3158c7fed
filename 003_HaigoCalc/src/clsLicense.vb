' Derives this installation's license code from the system GUID and compares it with the value
' stored under a current-user registry key, opening frmLicense when they differ.
Option Explicit On

Imports Microsoft.Win32

Imports RALNONO.Common.Sys
Public Class clsLicense

    Const SUB_KEY As String = "Software\renvetix\HaigoCalc"
    Const LICENSE_CODE As String = "LicenseCode"
    Private objSystem As clsSystem
    Private objLog As clsLog
    Private objDb As clsDb
    Private objForm As clsForm

    Private strLicenseCode As String = ""

    Public Sub New(_objSystem As clsSystem)
        objSystem = _objSystem
        objLog = objSystem.log
        objDb = objSystem.db

        strLicenseCode = Me.funcGetLicenseCode()
  
    End Sub
    ''' <summary>
    ''' Takes the last hyphen-separated part of strSysGuid in upper case, e.g. a GUID ending in
    ''' -1a2b gives 1A2B.
    ''' </summary>
    Private Function funcGetLicenseCode() As String
        Dim code() As String = objSystem.strSysGuid.Split("-"c)
        Dim ret As String = code(code.Length - 1)
        Return ret.ToUpper()
    End Function

    ''' <summary>
    ''' A missing key or value, or any mismatch, opens the dialog, and its flgConfirm decides the
    ''' result.
    ''' </summary>
    Public Function funcValidate() As Boolean
        Dim key As RegistryKey = Registry.CurrentUser.OpenSubKey(SUB_KEY)

        If key IsNot Nothing Then
            Dim regCode As String = CStr(key.GetValue(LICENSE_CODE))
            If strLicenseCode = regCode Then
                Return True
            End If
        End If

        Dim frm As New frmLicense(Me)
        frm.ShowDialog()
        If frm.flgConfirm Then
            Return True
        Else
            Return False
        End If

    End Function
    Public Function funcCheckLicense(strCode As String) As Boolean
        ' Upper-casing lets the entered code match regardless of case.
        Dim code As String = strCode.ToUpper()
        If strLicenseCode <> code Then
            Return False
        End If
        Return True

    End Function
    Public Function funcSetLicense(strCode As String) As Boolean
        If funcCheckLicense(strCode) = False Then
            Return False
        End If
        ' CreateSubKey opens or creates the key, and the computed code is stored rather than the
        ' entered text, so a later funcValidate compares like with like.
        Dim key As RegistryKey = Registry.CurrentUser.CreateSubKey(SUB_KEY)
        key.SetValue(LICENSE_CODE, strLicenseCode)
        Return True

    End Function
End Class
