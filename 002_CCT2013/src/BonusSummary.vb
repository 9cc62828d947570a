Imports ADODB
Imports Engage_API_UserControls.EngageControls.Prompt
Partial Friend Class BonusSummary
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	Public Sub New()
		MyBase.New()
		' The default instance is only ever assigned while it is still Nothing, so once set, later
		' constructions never replace it.
		If m_vb6FormDefInstance Is Nothing Then
			' A caller that sets m_InitializingDefInstance before constructing makes this new form
			' the default instance. This holds whatever form type is the start-up type.
			If m_InitializingDefInstance Then
				m_vb6FormDefInstance = Me
			Else
				' EntryPoint is Nothing when this code runs from a library with no entry point, so
				' DeclaringType throws. The empty Catch swallows that, and then no default
				' instance is set from this path.
				Try 
					'For the start-up form, the first instance created is the default instance.
					If System.Reflection.Assembly.GetExecutingAssembly.EntryPoint.DeclaringType Is Me.GetType Then
						m_vb6FormDefInstance = Me
					End If
				Catch
				End Try
			End If
		End If
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		' When Disposing is False (the finalizer path), other managed objects may already be
		' finalized, so components is left alone.
		If Disposing Then
			' The components container exists only if the designer created one, so it can be
			' Nothing here.
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		' The base Form is always disposed, whether or not components was present, so its window
		' handle is released on both paths.
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents lblSheetID As System.Windows.Forms.Label
    Public WithEvents lblSubmitLevel As System.Windows.Forms.Label
    Public WithEvents lblProjSponsor As System.Windows.Forms.Label
    Public WithEvents lblProjName As System.Windows.Forms.Label
    Public WithEvents lblFormTitle As System.Windows.Forms.Label
    Public WithEvents fraHeader As System.Windows.Forms.GroupBox
    Friend WithEvents SpcNavBar1 As SPCControls.SPCNavBar
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ckBSmartControls As System.Windows.Forms.CheckBox
    Friend WithEvents ckASmartControls As System.Windows.Forms.CheckBox
    Public WithEvents Label10 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ckBRefrigeration As System.Windows.Forms.CheckBox
    Friend WithEvents ckBProcess As System.Windows.Forms.CheckBox
    Friend WithEvents ckARefrigeration As System.Windows.Forms.CheckBox
    Friend WithEvents ckAProcess As System.Windows.Forms.CheckBox
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ckBHVAC As System.Windows.Forms.CheckBox
    Friend WithEvents ckBLighting As System.Windows.Forms.CheckBox
    Friend WithEvents ckAHVAC As System.Windows.Forms.CheckBox
    Friend WithEvents ckALighting As System.Windows.Forms.CheckBox
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents lblInputHeader As System.Windows.Forms.Label
    Public WithEvents Lighting As System.Windows.Forms.Label
    Public WithEvents Label15 As System.Windows.Forms.Label
#End Region
    ''' <summary>
    ''' Shared, so there is one default instance for the whole process, not one per form.
    ''' </summary>
    Private Shared m_vb6FormDefInstance As BonusSummary
    ''' <summary>
    ''' Also shared, so the flag is seen by every constructor call while it is True, not only the
    ''' one its setter intends.
    ''' </summary>
    Private Shared m_InitializingDefInstance As Boolean

    ''' <summary>
    ''' These IDs are Short, limited to -32768 through 32767. Assigning a larger database ID
    ''' overflows instead of truncating.
    ''' </summary>
    Private iCurProjID As Short
    Private iCurSponID As Short
    Private iCurSiteID As Short
    Private iCurMeasureID As Short

    Private numBonusCategories As Integer = 0
    ''' <summary>
    ''' In VB the bound is the upper index, so this array has 21 slots, indices 0 through 20. A
    ''' category index above 20 raises IndexOutOfRangeException.
    ''' </summary>
    Private percentages(20) As Double

    Private totalIncentive As Double = 0.0
    Private bLoading As Boolean
    ''' <summary>
    ''' This array has no bounds until it is ReDim'd, so it stays Nothing. Reading Length or an
    ''' element before then throws NullReferenceException.
    ''' </summary>
    Private iMeasIDs() As Short
End Class
