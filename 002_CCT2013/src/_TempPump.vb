' TEMPORARY - not to be committed
Public Class PumpSystemMeasure
    Public Results As CalcResults.CALC_RESULTS
    Public Sub LoadFromDB(ByVal id As Short, ByVal c As ADODB.Connection)
    End Sub
    Public Sub CalcSavings()
    End Sub
End Class
