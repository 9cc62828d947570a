Option Strict Off
Option Explicit On

''' <summary>
''' The sheets' look, by the default utility.
''' </summary>
Public Module Utils2

    ''' <summary>
    ''' Colours a sheet by the default utility: its background, its header (fraHeader) and
    ''' navigation bar, its plain labels (which take the colour of what they stand on) and result
    ''' labels (those with a 3-D border), and its buttons. Labels and panels the designer coloured
    ''' otherwise keep their colours.
    ''' </summary>
    Public Sub SetFormColors(ByVal frm As Form)
        Dim u As Integer = GlobalVars.iDefaultUtility
        Dim Designed As Color = frm.BackColor
        SetControlColors(frm, Designed, GlobalVars.FormBackColor(u), u)
        frm.BackColor = GlobalVars.FormBackColor(u)
    End Sub

    Private Sub SetControlColors(ByVal Container As Control, ByVal Designed As Color, ByVal NewBack As Color, ByVal u As Integer)
        For Each ctl As Control In Container.Controls
            If ctl.Name = "fraHeader" OrElse TypeOf ctl Is SPCControls.SPCNavBar Then
                Dim HeaderDesigned As Color = ctl.BackColor
                ctl.BackColor = GlobalVars.HeaderFooterBackColor(u)
                SetControlColors(ctl, HeaderDesigned, ctl.BackColor, u)
            ElseIf TypeOf ctl Is Label AndAlso CType(ctl, Label).BorderStyle = BorderStyle.Fixed3D Then
                ctl.BackColor = GlobalVars.LabelResultBackColor(u)
            ElseIf TypeOf ctl Is Button Then
                ctl.BackColor = GlobalVars.ButtonBackColor(u)
                CType(ctl, Button).FlatAppearance.MouseOverBackColor = GlobalVars.ButtonHoverColor(u)
            ElseIf ctl.BackColor = Designed Then
                If TypeOf ctl Is Label Then
                    ctl.BackColor = NewBack
                    If NewBack = GlobalVars.LabelBackColor(u) Then ctl.ForeColor = GlobalVars.LabelForeColor(u)
                ElseIf TypeOf ctl Is Panel OrElse TypeOf ctl Is GroupBox OrElse TypeOf ctl Is CheckBox Then
                    ctl.BackColor = NewBack
                End If
                SetControlColors(ctl, Designed, NewBack, u)
            End If
        Next
    End Sub

End Module
