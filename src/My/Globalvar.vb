' Supplies the path of Config.ini in the application's startup folder, computed once when a mypath
' object is constructed.
Option Explicit On 
Imports System
Namespace My

    Partial Friend NotInheritable Class MySettings


    End Class
End Namespace
Namespace Update

  
    Public Class mypath
        Dim inipath As String
        Public Sub New()
            inipath = Application.StartupPath & "\Config.ini"
        End Sub
        Public Function Getinipath() As String
            Return inipath
        End Function
    End Class
End Namespace
