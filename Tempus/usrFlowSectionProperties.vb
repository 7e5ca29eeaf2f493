' Edits one flow section's content type, forced terminal and list of inherited default levels. On
' Load it fills the default-level list from project types, the terminal combo from the terminal
' list and the section-type combo, then reapplies any selections already set through the
' properties. The caller passes the section with SelectFlowSection before OK is clicked. OK writes
' the chosen type onto that section, keeps the terminal and heritages in fields read back through
' the properties, and raises Done with the section.
Option Explicit On
Public Class usrFlowSectionProperties
#Region " Fields "
    ''' <summary>
    ''' Project types from GetDefaultLevels; only their DefaultLevel strings reach the list box.
    ''' </summary>
    Private mDefaults As New List(Of cProjectType)
    Private mProjectType As New cProjectType
    Private mTerminal As New cTerminal
    Private mTerminals As New List(Of cTerminal)
    Private mListHeritances As New List(Of String)
    ''' <summary>
    ''' Fallback type returned by SectionType when the combo has no selection.
    ''' </summary>
    Private mSectionType As usrFlowSection.Type_Content
    ''' <summary>
    ''' Terminal to preselect, set from outside or replaced from the combo on OK.
    ''' </summary>
    Private mForceTerminal As cTerminal
    ''' <summary>
    ''' Section being edited; OK writes TypeContent onto it whenever a type is selected, so it must
    ''' be set first.
    ''' </summary>
    Private mObject As usrFlowSection
#End Region

#Region " Events "
    ''' <summary>
    ''' Raised only after OK has stored the terminal and heritages, so handlers can read them
    ''' through the properties.
    ''' </summary>
    Event Done(ByRef sender As usrFlowSection)
#End Region

#Region " Properties "
    Public Property ListHeritances() As System.Collections.Generic.List(Of String)
        Get
            Return mListHeritances
        End Get
        Set(ByVal value As System.Collections.Generic.List(Of String))
            ' Copies into a new list, so later changes to the caller's list don't reach this one;
            ' Nothing gives an empty list.
            Me.mListHeritances = New List(Of String)
            If Not value Is Nothing Then
                mListHeritances.AddRange(value)
            End If
            ' Before Load the list box is empty and nothing is selected, which is why Load calls
            ' ApplySelectedItems again.
            Me.ApplySelectedItems()
        End Set
    End Property
    Public Property ForceTerminal() As cTerminal
        Get
            Return mForceTerminal
        End Get
        Set(ByVal value As cTerminal)
            mForceTerminal = value
            ' Before Load mTerminals is empty, so Load repeats this once the terminals are read.
            Me.SelectTerminalListbox()
        End Set
    End Property
    Public Property SectionType() As usrFlowSection.Type_Content
        Get
            If Me.lstTypeSection.SelectedIndex < 0 Then
                Return mSectionType
            Else
                ' The combo index is cast straight to Type_Content, so the item order in
                ' ListSectionTypes must match the enum order. With no selection, the type last set
                ' is returned.
                Return CType(Me.lstTypeSection.SelectedIndex, usrFlowSection.Type_Content)
            End If
        End Get

        Set(ByVal value As usrFlowSection.Type_Content)
            ' The items are only added on Load, and Load clears and refills the list. A type with
            ' no item in the combo leaves it unselected, so OK keeps the section's own type.
            mSectionType = value
            ' Example: value 2 with four items selects "Projets terminé"; value 5 clears the
            ' selection.
            If value >= 0 AndAlso value < Me.lstTypeSection.Items.Count Then
                Me.lstTypeSection.SelectedIndex = value
            Else
                Me.lstTypeSection.SelectedIndex = -1
            End If


            Me.RefreshLstType()
        End Set
    End Property
#End Region

#Region " Methods "
    Public Sub SelectFlowSection(ByRef FlowSection As usrFlowSection)
        mObject = FlowSection
    End Sub

#End Region

#Region " Functions "

#End Region

#Region " Events "
    Private Sub usrFlowSectionProperties_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.LoadProjectTypes()
        ' Terminals must be loaded before SelectTerminalListbox so the forced terminal can be
        ' matched by ID.
        mTerminals = mTerminal.GetList(False)
        Me.SelectTerminalListbox()
        ' Runs after LoadProjectTypes so there are items to select.
        Me.ApplySelectedItems()
        Me.ListSectionTypes()
        ' The type list was just refilled with nothing selected, so the defaults list starts
        ' disabled.
        Me.RefreshLstType()

    End Sub
    Private Sub ListSectionTypes()
        Me.lstTypeSection.Items.Clear()
        Me.lstTypeSection.Items.Add("Projets/Client en cours")
        Me.lstTypeSection.Items.Add("Projets à venir")
        Me.lstTypeSection.Items.Add("Projets terminé")
        Me.lstTypeSection.Items.Add("Employés en pause")
    End Sub
    Private Sub RefreshLstType()
        ' Only the first type, current projects and clients, uses inherited default levels.
        If Me.lstTypeSection.SelectedIndex = 0 Then
            Me.lstDefaults.Enabled = True
        Else
            Me.lstDefaults.Enabled = False
        End If
    End Sub
#End Region

#Region " Procedures "
    Private Sub LoadProjectTypes()
        mDefaults = mProjectType.GetDefaultLevels(-1, -1)
        Me.lstDefaults.Items.Clear()
        For Each element As cProjectType In mDefaults
            If element.DefaultLevel IsNot Nothing Then
                ' Keeps levels distinct: several project types sharing one level add it once.
                If Not Me.lstDefaults.Items.Contains(element.DefaultLevel) Then
                    Me.lstDefaults.Items.Add(element.DefaultLevel)
                End If
            End If
        Next
    End Sub
    Private Sub SelectTerminalListbox()
        Me.cboTerminals.Items.Clear()
        For Each element As cTerminal In mTerminals
            Me.cboTerminals.Items.Add(element.Name)
        Next
        If mForceTerminal IsNot Nothing Then
            For Each element As cTerminal In mTerminals
                If element.ID = mForceTerminal.ID Then
                    ' Combo items were added in mTerminals order, so the list index is also the
                    ' combo index. With no ID match, Items.Clear has already removed the
                    ' selection.
                    Me.cboTerminals.SelectedIndex = mTerminals.IndexOf(element)
                    Exit For
                End If
            Next
        End If
    End Sub
    Private Sub ApplySelectedItems()
        ' Clears everything first so items no longer in mListHeritances end up deselected.
        For i As Integer = 0 To Me.lstDefaults.Items.Count - 1
            Me.lstDefaults.SetSelected(i, False)
        Next
        For j As Integer = 0 To Me.lstDefaults.Items.Count - 1
            For Each element As String In mListHeritances
                If Me.lstDefaults.Items(j) = element Then Me.lstDefaults.SetSelected(j, True)
            Next
        Next
    End Sub
#End Region


    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If Me.cboTerminals.SelectedIndex >= 0 Then
            ' Maps back through the same shared ordering as SelectTerminalListbox.
            mForceTerminal = mTerminals.Item(Me.cboTerminals.SelectedIndex)
        End If
        If Me.lstTypeSection.SelectedIndex >= 0 Then
            ' The index is stored as the type directly, relying on the same enum order as the
            ' getter.
            mObject.TypeContent = Me.lstTypeSection.SelectedIndex
        End If

        ' A new list rather than Clear, so a list handed out earlier by the getter keeps its old
        ' contents.
        mListHeritances = New List(Of String)

        mListHeritances.AddRange(Me.lstDefaults.SelectedItems.Cast(Of String)())
        RaiseEvent Done(mObject)
    End Sub

    ''' <summary>
    ''' Also handles SelectedIndexChanged, so the defaults list follows keyboard selection as well
    ''' as clicks.
    ''' </summary>
    Private Sub lstTypeSection_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstTypeSection.Click, lstTypeSection.SelectedIndexChanged
        RefreshLstType()
    End Sub
End Class
