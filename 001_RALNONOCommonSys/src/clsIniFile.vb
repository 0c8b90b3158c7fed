''' <summary>
''' Keeps a list of INI settings, each declared by addProperty with section, key, default and type.
''' parseIniFile fills their values from an INI file through GetPrivateProfileString, and the
''' getters return them by section and key. Properties must be added before parseIniFile, which does
''' nothing on an empty list. Each value starts as its default, so lookups made before parsing, or
''' for keys the file lacks, return the default. Folder values get a trailing backslash, bare file
''' names are placed in the executable's folder, and integer values are kept only when they parse.
''' </summary>
Public Class clsIniFile
    '
    ' append to 2009/01/10. for My Legacy Code.
    '
    '
    ' extern Dll
    '
    Public Declare Auto Function GetPrivateProfileString Lib "KERNEL32.DLL" Alias "GetPrivateProfileString" (ByVal lpAppName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByVal lpReturnedString As System.Text.StringBuilder, ByVal nSize As Integer, ByVal lpFileName As String) As Integer

    Public Enum propertyType
        TYPE_STRING = 0
        TYPE_INTEGER
        TYPE_FILE
        TYPE_FOLDER
    End Enum

    '
    ' For Property File
    '
    Private Class clsIniProperty
        Public itemName As String
        Public keyName As String
        Public initVal As String
        Public type As Integer
        Public value As String
        Sub New(ByVal _itemName As String, ByVal _keyName As String, ByVal _initVal As String, ByVal _type As Integer)
            MyClass.itemName = _itemName
            MyClass.keyName = _keyName
            MyClass.initVal = _initVal
            MyClass.type = _type
            MyClass.value = _initVal
        End Sub
    End Class
    Private lstProperty As New ArrayList
    Dim log As clsLog
    Sub New()
    End Sub
    '
    ' 2008/12/13
    '
    ' for Legacy System
    '
    Public Sub parseIniFile(ByVal _iniFileName As String)
        Dim iniFileName As String
        Dim [property] As clsIniProperty
        Dim intStatus As Integer
        Dim strFolder As String
        Dim strFileName As String
        Dim sb As System.Text.StringBuilder
        Dim intStrValue As Integer
        If lstProperty.Count = 0 Then Return
        iniFileName = ""
        ' An empty name falls back to the executable's path with .ini, e.g. C:\App\Tool.exe reads
        ' C:\App\Tool.ini; a Nothing argument raises on Length.
        If _iniFileName.Length > 0 Then iniFileName = _iniFileName Else iniFileName = IO.Path.GetDirectoryName(Windows.Forms.Application.ExecutablePath) & "\" & IO.Path.GetFileNameWithoutExtension(Windows.Forms.Application.ExecutablePath) & ".ini"
        Debug.Print("iniFile:[" & iniFileName & "]")
        For Each [property] In lstProperty
            ' The 128-character buffer limits values; the API cuts longer ones off.
            sb = New System.Text.StringBuilder(128)
            intStatus = GetPrivateProfileString([property].itemName, [property].keyName, [property].initVal, sb, sb.Capacity, iniFileName)
            ' A missing key copies the default, so the default also passes through the type
            ' handling below; only an empty result (empty value and empty default) leaves value
            ' unchanged.
            If intStatus <> 0 Then
                Select Case [property].type
                    Case propertyType.TYPE_FOLDER
                        strFolder = funcFolderNameCheck(sb.ToString())
                        If Right(strFolder, 1) <> "\" Then
                            strFolder = strFolder & "\"
                        End If
                        [property].value = strFolder
                    Case propertyType.TYPE_FILE
                        strFileName = funcFolderCheck(sb.ToString())
                        [property].value = strFileName
                    Case propertyType.TYPE_INTEGER
                        intStrValue = 0
                        ' Non-numeric text such as abc is ignored, and the previous value,
                        ' normally the default, stays.
                        If Integer.TryParse(sb.ToString(), intStrValue) Then
                            [property].value = sb.ToString()

                        End If
                    Case Else
                        [property].value = sb.ToString()
                End Select

                Debug.Print([property].itemName & "." & [property].keyName & ":[" & [property].value & "]")
            End If
        Next

    End Sub
    Public Overrides Function ToString() As String
        Dim strResult As String = ""
        Dim [property] As clsIniProperty

        For Each [property] In lstProperty
            strResult = strResult & [property].itemName & "." & [property].keyName & ":" & [property].value & vbCrLf
        Next

        Return strResult
    End Function
    Public Function funcGetStringVal(ByVal _itemName As String, ByVal _keyName As String) As String
        Dim strResult As String = ""
        Dim [property] As clsIniProperty
        For Each [property] In lstProperty
            If [property].itemName = _itemName And [property].keyName = _keyName Then
                strResult = [property].value
                Exit For
            End If
        Next

        Return strResult
    End Function
    Public Function funcGetIntegerVal(ByVal _itemName As String, ByVal _keyName As String) As Integer
        Dim intResult As Integer = 0
        Dim [property] As clsIniProperty
        For Each [property] In lstProperty
            If [property].itemName = _itemName And [property].keyName = _keyName Then
                ' Throws when the stored value is not an integer, e.g. a non-numeric default; an
                ' unknown section and key returns 0.
                intResult = Convert.ToInt32([property].value)
                Exit For
            End If
        Next

        Return intResult
    End Function
    Public Sub addProperty(ByVal itemName As String, ByVal keyName As String, ByVal initVal As String, ByVal type As Integer)
        lstProperty.Add(New clsIniProperty(itemName, keyName, initVal, type))
    End Sub
    ''' <summary>
    ''' If the value has no directory part, such as logs or .\logs, the whole value is replaced by
    ''' the executable's folder; D:\data\logs is kept as is.
    ''' </summary>
    Private Function funcFolderNameCheck(ByVal strFileName As String) As String
        Dim strTemp1 As String = strFileName
        Dim strTemp3 As String
        Dim strFolderName As String
        strFolderName = IO.Path.GetDirectoryName(Windows.Forms.Application.ExecutablePath) & "\"
        strTemp3 = IO.Path.GetDirectoryName(strTemp1)
        If Len(strTemp3) = 0 Or strTemp3 = "." Then
            strTemp1 = strFolderName
        End If

        Return strTemp1

    End Function
    ''' <summary>
    ''' A bare name gains the executable's folder, so data.csv becomes C:\App\data.csv; a value with
    ''' any directory part, relative or not, is kept unchanged.
    ''' </summary>
    Private Function funcFolderCheck(ByVal strFileName As String) As String
        Dim strTemp1 As String = strFileName
        Dim strFolderName As String
        strFolderName = IO.Path.GetDirectoryName(Windows.Forms.Application.ExecutablePath) & "\"
        Dim strTemp3 As String = IO.Path.GetDirectoryName(strTemp1)
        If Len(strTemp3) = 0 Or strTemp3 = "." Then
            strTemp1 = strFolderName & strTemp1
        End If

        Return strTemp1

    End Function

End Class
