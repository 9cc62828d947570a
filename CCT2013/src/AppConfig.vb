Option Strict Off
Option Explicit On

''' <summary>
''' Reads the program's settings from the appSettings section of its .config file.
''' </summary>
Public Class AppConfig

    ''' <summary>
    ''' The setting converted to the given type, or the default when the key is absent or its
    ''' text does not convert.
    ''' </summary>
    Public Function GetValue(ByVal sKey As String, ByVal oType As Type, ByVal oDefault As Object) As Object
        Dim sValue As String = System.Configuration.ConfigurationManager.AppSettings(sKey)
        If sValue Is Nothing Then Return oDefault
        Try
            Return Convert.ChangeType(sValue, oType)
        Catch ex As Exception
            Return oDefault
        End Try
    End Function

End Class
