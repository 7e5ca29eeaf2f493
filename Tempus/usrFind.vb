Imports Elrovo.DLL

''' <summary>
''' Search box over a table whose rows have a name (hCustomers, hShipping). The rows are read when
''' Table is set and filtered by the typed text; the chosen row's ID goes into SelectedID and
''' CloseCtl tells the host to close the window.
''' </summary>
Public Class usrFind
    Inherits UserControl

    Public Event CloseCtl()

    Private mTable As String
    Private mTitle As String
    Private mSelectedID As Integer
    Private mRows As New List(Of ListViewItem)

    Private WithEvents txtFind As New TextBox
    Private WithEvents lstResult As New ListView
    Private WithEvents btnSelect As New Button
    Private WithEvents btnCancel As New Button
    Private lblTitle As New Label

    Public Sub New()
        Dim lblFind As New Label

        ' The host sizes its window to this control, so the last 20 pixels on the right and 40 at
        ' the bottom are left for the window's frame.
        Me.Size = New Size(420, 360)
        lblTitle.Font = New Font("Arial", 12, FontStyle.Bold)
        lblTitle.SetBounds(10, 8, 380, 24)
        lblFind.Text = "Rechercher :"
        lblFind.SetBounds(10, 42, 80, 20)
        txtFind.SetBounds(95, 40, 295, 20)
        lstResult.SetBounds(10, 70, 380, 200)
        lstResult.View = View.Details
        lstResult.FullRowSelect = True
        lstResult.MultiSelect = False
        lstResult.HideSelection = False
        lstResult.Columns.Add("Nom", 170)
        lstResult.Columns.Add("Ville", 110)
        lstResult.Columns.Add("Téléphone", 95)
        btnSelect.Text = "Sélectionner"
        btnSelect.SetBounds(190, 280, 95, 25)
        btnCancel.Text = "Annuler"
        btnCancel.SetBounds(295, 280, 95, 25)

        Me.Controls.AddRange(New Control() {lblTitle, lblFind, txtFind, lstResult, btnSelect, btnCancel})
        Me.ActiveControl = txtFind
    End Sub

    ''' <summary>
    ''' The ID of the chosen row, 0 when nothing was chosen.
    ''' </summary>
    Public ReadOnly Property SelectedID() As Integer
        Get
            Return mSelectedID
        End Get
    End Property

    Public Property Table() As String
        Get
            Return mTable
        End Get
        Set(ByVal value As String)
            mTable = value
            LoadRows()
        End Set
    End Property

    Public Property Title() As String
        Get
            Return mTitle
        End Get
        Set(ByVal value As String)
            mTitle = value
            lblTitle.Text = value
        End Set
    End Property

    Private Sub LoadRows()
        Dim Sql As New cSQL
        Dim Cols As New List(Of String)
        Dim Item As ListViewItem

        Cols.Add("ID")
        Cols.Add("Info_Name")
        Cols.Add("Info_Town")
        Cols.Add("Info_Phone")
        Sql.AutoConnect()

        mRows.Clear()
        For Each Row As cDataRow In Sql.SelectData(mTable, Cols, "WHERE Info_Name NOT LIKE '' ORDER BY Info_Name ASC", False).GridOfData
            Item = New ListViewItem(CStr("" & Row.GetData("Info_Name").Value))
            Item.SubItems.Add(CStr("" & Row.GetData("Info_Town").Value))
            Item.SubItems.Add(CStr("" & Row.GetData("Info_Phone").Value))
            Item.Tag = CInt(Row.GetData("ID").Value)
            mRows.Add(Item)
        Next
        ShowRows()
    End Sub

    ''' <summary>
    ''' Lists the rows whose name contains the typed text, whatever its case, and selects the first.
    ''' </summary>
    Private Sub ShowRows() Handles txtFind.TextChanged
        lstResult.Items.Clear()
        For Each Item As ListViewItem In mRows
            If Item.Text.IndexOf(txtFind.Text, StringComparison.CurrentCultureIgnoreCase) >= 0 Then lstResult.Items.Add(Item)
        Next
        If lstResult.Items.Count > 0 Then lstResult.Items(0).Selected = True
    End Sub

    Private Sub usrFind_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If FindForm() IsNot Nothing Then FindForm.Text = mTitle
    End Sub

    Private Sub btnSelect_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSelect.Click, lstResult.DoubleClick
        If lstResult.SelectedItems.Count = 0 Then Exit Sub
        mSelectedID = lstResult.SelectedItems(0).Tag
        RaiseEvent CloseCtl()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        mSelectedID = 0
        RaiseEvent CloseCtl()
    End Sub

    Private Sub txtFind_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFind.KeyDown
        If e.KeyCode = Keys.Enter Then btnSelect.PerformClick()
    End Sub

End Class
