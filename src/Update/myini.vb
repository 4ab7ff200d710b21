' Reads and writes string values in the Config.ini file located by mypath, calling the ANSI
' Windows profile-string functions in kernel32; the path is fixed when the object is constructed.
Option Explicit On 

Namespace Update

    Public Class myini
        Private Declare Function GetPrivateProfileString% Lib "kernel32" Alias _
        "GetPrivateProfileStringA" (ByVal lpApplicationName$, ByVal _
        lpKeyName$, ByVal lpdefault$, ByVal lpReturnedString$, ByVal _
        nSize%, ByVal lpFileName$)
        Private Declare Function WritePrivateProfileString% Lib "kernel32" Alias _
       "WritePrivateProfileStringA" (ByVal lpApplicationName$, ByVal _
       lpKeyName$, ByVal lpString$, ByVal lpFileName$)
        Dim ipath As String

        Public Sub New()
            Dim p As New mypath
            ipath = p.Getinipath
        End Sub

        Function GetINI(ByVal Section As String, ByVal KeyName As String, ByVal lpdefault As String) As String
            Dim temp As String
            ' Pads the buffer to 5000 characters, which caps how long a returned value can be.
            temp = LSet(temp, 5000)
            GetPrivateProfileString(Section, KeyName, lpdefault, temp, Len(temp), ipath)
            ' The API null-terminates the value, so text before the first null is kept and the
            ' padding dropped.
            GetINI = Left(temp, InStr(temp, Chr(0)) - 1)
        End Function

        Function WriteINI(ByVal Section As String, ByVal KeyName As String, ByVal lpString As String) As Long
            WriteINI = WritePrivateProfileString(Section, KeyName, lpString, ipath)
        End Function
    End Class
End Namespace
