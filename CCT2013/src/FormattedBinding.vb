Option Strict Off
Option Explicit On

''' <summary>
''' A binding that shows its number in a format ("0.0", "#,##0") and reads back what the user
''' types, separators and all: 1234.5 shows as "1,235" under "#,##0", and "1,500" is taken as
''' 1500. Text that is not a number leaves the value as it was.
''' </summary>
Public Class FormattedBinding
    Inherits Binding

    Private m_Format As String

    Public Sub New(ByVal sPropertyName As String, ByVal oDataSource As Object, ByVal sDataMember As String, ByVal sFormat As String)
        MyBase.New(sPropertyName, oDataSource, sDataMember)
        m_Format = sFormat
    End Sub

    Protected Overrides Sub OnFormat(ByVal e As ConvertEventArgs)
        MyBase.OnFormat(e)
        If e.DesiredType Is GetType(String) AndAlso TypeOf e.Value Is IFormattable Then
            e.Value = CType(e.Value, IFormattable).ToString(m_Format, Nothing)
        End If
    End Sub

    Protected Overrides Sub OnParse(ByVal e As ConvertEventArgs)
        MyBase.OnParse(e)
        If TypeOf e.Value Is String AndAlso IsNumeric(e.Value) Then
            e.Value = Convert.ChangeType(CDbl(e.Value), e.DesiredType)
        End If
    End Sub

End Class
