Partial Class BonusSummary
    Inherits System.Windows.Forms.Form

    Friend WithEvents chkPGEAHVACCooling As System.Windows.Forms.CheckBox
    Friend WithEvents chkPGEALighting As System.Windows.Forms.CheckBox
    Public WithEvents Label44 As System.Windows.Forms.Label
    Public WithEvents Label45 As System.Windows.Forms.Label
    Public WithEvents lPGELighting As System.Windows.Forms.Label
    Friend WithEvents ScaleLayout1 As AESC_LayoutEngine.ScaleLayout
End Class
