Option Strict Off
Option Explicit On

Namespace Global.SPCControls

    ''' <summary>
    ''' The row of navigation buttons at the foot of every sheet. Each button raises its event;
    ''' the sheet decides what it does. A panel, not a user control, so that the sheet alone keeps
    ''' track of the focus: under Mono a user control takes a field that refused to let the focus go
    ''' as its own active control, and fails when it is next focused.
    ''' </summary>
    Public Class SPCNavBar
        Inherits System.Windows.Forms.Panel

        Public Event BackClicked(ByVal sender As Object, ByVal e As EventArgs)
        Public Event HomeClicked(ByVal sender As Object, ByVal e As EventArgs)
        Public Event SaveClicked(ByVal sender As Object, ByVal e As EventArgs)
        Public Event HelpClicked(ByVal sender As Object, ByVal e As EventArgs)
        Public Event NextClicked(ByVal sender As Object, ByVal e As EventArgs)
        Public Event FinishClicked(ByVal sender As Object, ByVal e As EventArgs)

        ''' <summary>
        ''' WithEvents lets the Handles clauses below bind to these buttons. The buttons are created
        ''' by the field initializers, which run before the constructor body, so New can lay them
        ''' out.
        ''' </summary>
        Private WithEvents cmdBack As New Button
        Private WithEvents cmdHome As New Button
        Private WithEvents cmdSave As New Button
        Private WithEvents cmdHelp As New Button
        Private WithEvents cmdNext As New Button
        Private WithEvents cmdFinish As New Button

        Public Sub New()
            ' Buttons and Captions are parallel arrays: entry i of one goes with entry i of the
            ' other. Reordering only one of them mislabels the buttons and misnames them.
            Dim Buttons() As Button = {cmdBack, cmdHome, cmdSave, cmdHelp, cmdNext, cmdFinish}
            Dim Captions() As String = {"<< Back", "Home", "Save", "Help", "Next >>", "Finish"}
            ' The FlowLayoutPanel fills the bar and places the buttons left to right in array
            ' order. It wraps them onto another row when the bar is too narrow.
            Dim Layout As New FlowLayoutPanel
            Layout.Dock = DockStyle.Fill
            Layout.Padding = New Padding(8)
            For i As Integer = 0 To Buttons.Length - 1
                Buttons(i).Text = Captions(i)
                ' Trim takes '<', '>' and spaces off both ends only. "<< Back" gives "cmdBack" and
                ' "Next >>" gives "cmdNext", so each control name matches its field name.
                Buttons(i).Name = "cmd" & Captions(i).Trim("<"c, ">"c, " "c)
                ' With a button's default margin of 3 pixels on each side, each button takes 96
                ' pixels of width. With the 8-pixel padding on both sides, the six need about 592
                ' pixels before the last one wraps.
                Buttons(i).Size = New Size(90, 28)
                Layout.Controls.Add(Buttons(i))
            Next
            Controls.Add(Layout)
        End Sub

        ''' <summary>
        ''' Each Enabled property reads and writes its button's Enabled directly. A disabled button
        ''' raises no Click, so the bar raises no event for it. Help has no such property and stays
        ''' enabled.
        ''' </summary>
        Public Property BackEnabled() As Boolean
            Get
                Return cmdBack.Enabled
            End Get
            Set(ByVal Value As Boolean)
                cmdBack.Enabled = Value
            End Set
        End Property

        Public Property HomeEnabled() As Boolean
            Get
                Return cmdHome.Enabled
            End Get
            Set(ByVal Value As Boolean)
                cmdHome.Enabled = Value
            End Set
        End Property

        Public Property SaveEnabled() As Boolean
            Get
                Return cmdSave.Enabled
            End Get
            Set(ByVal Value As Boolean)
                cmdSave.Enabled = Value
            End Set
        End Property

        Public Property NextEnabled() As Boolean
            Get
                Return cmdNext.Enabled
            End Get
            Set(ByVal Value As Boolean)
                cmdNext.Enabled = Value
            End Set
        End Property

        Public Property FinishEnabled() As Boolean
            Get
                Return cmdFinish.Enabled
            End Get
            Set(ByVal Value As Boolean)
                cmdFinish.Enabled = Value
            End Set
        End Property

        ''' <summary>
        ''' Each handler only forwards the click. It passes the bar as sender and keeps the button's
        ''' EventArgs, so a sheet that handles several bars can tell which bar raised the event.
        ''' </summary>
        Private Sub cmdBack_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdBack.Click
            RaiseEvent BackClicked(Me, e)
        End Sub

        Private Sub cmdHome_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdHome.Click
            RaiseEvent HomeClicked(Me, e)
        End Sub

        Private Sub cmdSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdSave.Click
            RaiseEvent SaveClicked(Me, e)
        End Sub

        Private Sub cmdHelp_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdHelp.Click
            RaiseEvent HelpClicked(Me, e)
        End Sub

        Private Sub cmdNext_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdNext.Click
            RaiseEvent NextClicked(Me, e)
        End Sub

        Private Sub cmdFinish_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdFinish.Click
            RaiseEvent FinishClicked(Me, e)
        End Sub
    End Class

End Namespace
