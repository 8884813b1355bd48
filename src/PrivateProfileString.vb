''' <summary>
''' Reads and writes values in INI-style files through the Windows ANSI profile-string functions.
''' GetIni asks GetPrivateProfileString to fill a fixed 255-character buffer and trims the result,
''' so the caller's default comes back when the key is absent. PutIni hands a section, key and value
''' straight to WritePrivateProfileString.
''' </summary>
Module PrivateProfileString

    Declare Function WritePrivateProfileString Lib "KERNEL32.DLL" Alias "WritePrivateProfileStringA" (ByVal lpAppName As String,
                                                                                                     ByVal lpKeyName As String,
                                                                                                     ByVal lpString As String,
                                                                                                     ByVal lpFileName As String) As Integer

    Declare Function GetPrivateProfileString Lib "KERNEL32.DLL" Alias "GetPrivateProfileStringA" (ByVal lpAppName As String,
                                                                                                  ByVal lpKeyName As String,
                                                                                                  ByVal lpDefault As String,
                                                                                                  ByVal lpReturnedString As String,
                                                                                                  ByVal nSize As Integer,
                                                                                                  ByVal lpFileName As String) As Integer


    Public Function GetIni(ApName As String, KeyName As String, Defaults As String, Filename As String) As String
        Dim Res As Integer
        ' The buffer length caps what can be read, so longer stored values come back truncated.
        Dim ResStr As String = Space(255)
        Res = GetPrivateProfileString(ApName, KeyName, Defaults, ResStr, Len(ResStr), Filename)
        ' The API null-terminates the copied text; for a value "abc", InStr finds the null at 4
        ' and Left keeps 3 characters.
        GetIni = Left(ResStr, InStr(ResStr, vbNullChar) - 1)
    End Function

    Public Sub PutIni(ApName As String, KeyName As String, Param As String, Filename As String)
        Dim Res As Integer
        Res = WritePrivateProfileString(ApName, KeyName, Param, Filename)
    End Sub

End Module
