Option Strict Off
Option Explicit On

''' <summary>
''' Conversions and sheet helpers shared by the forms.
''' </summary>
Public Module Utils

    ''' <summary>
    ''' The value itself, or a field's value.
    ''' </summary>
    Private Function ValueOf(ByVal vValue As Object) As Object
        If TypeOf vValue Is ADODB.Field Then Return CType(vValue, ADODB.Field).Value
        Return vValue
    End Function

    ''' <summary>
    ''' A number from a value, a field, or text such as "1,250" or "$12.50"; empty values and
    ''' text that is not a number, such as "N/A", give 0.
    ''' </summary>
    Public Function SafeCDbl(ByVal vValue As Object) As Double
        vValue = ValueOf(vValue)
        If vValue Is Nothing OrElse IsDBNull(vValue) Then Return 0
        If Not IsNumeric(vValue) Then Return 0
        Return CDbl(vValue)
    End Function

    Public Function SafeCInt(ByVal vValue As Object) As Integer
        Return CInt(SafeCDbl(vValue))
    End Function

    ''' <summary>
    ''' Text from a value or a field; an empty value gives "".
    ''' </summary>
    Public Function SafeCStr(ByVal vValue As Object) As String
        vValue = ValueOf(vValue)
        If vValue Is Nothing OrElse IsDBNull(vValue) Then Return ""
        Return CStr(vValue)
    End Function

End Module
