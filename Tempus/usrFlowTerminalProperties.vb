''' <summary>
''' Lets the user pick a terminal from a combo box and reports the choice back for a flow terminal
''' control. On load it fetches the terminal list, fills cboTerminals with the terminal names, and
''' preselects the entry whose ID matches SelectedTerminal. OK stores the picked terminal and raises
''' Done with the control given to SelectFlowTerminal.
''' </summary>
Public Class usrFlowTerminalProperties
    Public Event Done(ByRef sender As usrFlowTerminal)
    Private mTerminal As New cTerminal
    Private mTerminals As New List(Of cTerminal)
    Private mCurrentTerminal As cTerminal
    Private mObject As usrFlowTerminal

    Public Property SelectedTerminal() As cTerminal
        Get
            Return mCurrentTerminal
        End Get
        Set(ByVal value As cTerminal)
            mCurrentTerminal = value
            ' Before Load runs, mTerminals is still empty, so the combo stays empty until Load
            ' refills it and applies this selection.
            SelectTerminalListbox()
        End Set
    End Property

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTerminals.SelectedIndexChanged

    End Sub
    Public Sub SelectFlowTerminal(ByRef FlowTerminal As usrFlowTerminal)
        mObject = FlowTerminal


    End Sub
    Private Sub usrFlowTerminalProperties_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load


        mTerminals = mTerminal.GetList(False)
        SelectTerminalListbox()
    End Sub

    Private Sub SelectTerminalListbox()
        cboTerminals.Items.Clear()
        For Each maTerminal As cTerminal In mTerminals
            cboTerminals.Items.Add(maTerminal.Name)
        Next
        If Not mCurrentTerminal Is Nothing Then
            For Each maTerminal As cTerminal In mTerminals
                If maTerminal.ID = mCurrentTerminal.ID Then
                    ' Names are added in list order, so the list index is also the combo index.
                    cboTerminals.SelectedIndex = mTerminals.IndexOf(maTerminal)
                    Exit For
                End If
            Next
        End If
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' With nothing selected, SelectedTerminal stays unchanged and Done is not raised.
        If cboTerminals.SelectedIndex < 0 Then Exit Sub
        mCurrentTerminal = mTerminals(cboTerminals.SelectedIndex)
        ' mObject is Nothing unless SelectFlowTerminal was called first.
        RaiseEvent Done(mObject)
    End Sub

End Class
