' Hosts a usrProductionFlow control inside the form and drives it from the mnuPans strip. GetPans
' fills mPans and adds one menu item per pan, tagging each item with its list index. Clicking an
' item loads that pan in viewing mode, while the "Configuration..." item switches to designer
' mode. ShowProdFlow sends the mode to the control, lays it out under the menu and rebuilds the
' menu each time it runs.
Partial Public Class frmProdFlow
	Inherits System.Windows.Forms.Form

	Private WithEvents mProdFlow As usrProductionFlow = New usrProductionFlow
	Private mModeDesigner As Boolean
	Dim mOldx As Integer
	Dim mOldY As Integer
	Public Event Updated()
	Dim mPans As List(Of cFlowPan) = New List(Of cFlowPan)

	Public Property ModeDesigner() As Boolean

		Get
			Return mModeDesigner
		End Get
		Set(ByVal value As Boolean)

			mModeDesigner = value
			' Setting the mode runs ShowProdFlow, so SelectMnuPan ends up running it twice.
			ShowProdFlow()

		End Set

	End Property

	Private Sub frmProdFlow_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
		If mProdFlow.Visible Then mProdFlow.SendKeyUp(sender, e)
	End Sub

	Private Sub frmProdFlow_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

		Me.Controls.Add(mProdFlow)

		mOldx = Me.Width
		mOldY = Me.Height

	End Sub

	Public Sub LoadPan(ByVal Pan As cFlowPan)

		mProdFlow.ModeDesigner = mModeDesigner

		mProdFlow.LoadPan(Pan)
		ShowProdFlow()

	End Sub

	Public Sub ShowProdFlow()

		mProdFlow.ModeDesigner = mModeDesigner

		mProdFlow.Left = 1
		mProdFlow.Top = mnuPans.Top + mnuPans.Height
		mProdFlow.Width = Me.Width
		mProdFlow.Height = Me.Height
		mProdFlow.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Bottom Or AnchorStyles.Right

		mProdFlow.BringToFront()
		mProdFlow.Visible = True
		mProdFlow.BringToFront()

		Me.Visible = True

		GetPans()

	End Sub

	Private Sub frmProdFlow_ResizeEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MaximizedBoundsChanged


	End Sub

	Private Sub frmProdFlow_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize

		' Screen fitting applies only outside designer mode and only when the form is maximized.
		If Not mModeDesigner Then If Me.WindowState = FormWindowState.Maximized Then mProdFlow.AdjustToScreen()

	End Sub

	Public Sub GetPans()

		Dim lFlowPan As cFlowPan = New cFlowPan

		mnuPans.Items.Clear()
		mPans.Clear()
		mPans.AddRange(lFlowPan.GetList)

		For Each flowPan As cFlowPan In mPans

			mnuPans.Items.Add(flowPan.Name)
			' The Tag holds the pan's index in mPans, which SelectMnuPan uses to find the pan.
			mnuPans.Items(mPans.IndexOf(flowPan)).Tag = mPans.IndexOf(flowPan)
			mnuPans.Items(mPans.IndexOf(flowPan)).Font = New System.Drawing.Font("Tahoma", 12, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point)

		Next

	End Sub

	Private Sub SelectMnuPan(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles mnuPans.ItemClicked

		If e.ClickedItem.Text = "Configuration..." Then

			ModeDesigner = True

		Else

			ModeDesigner = False
			mProdFlow.LoadPan(mPans(e.ClickedItem.Tag))
			Me.Text = "Production synoptique - " & e.ClickedItem.Text

		End If

		ShowProdFlow()

	End Sub

End Class
