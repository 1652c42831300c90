' A list window shows cached transportation rule entries in a grid, filters them by full-text
' search, and lets admin users create, edit and remove rules. The constructor loads the entries
' once, binds the grid, preselects a rule and then sets the buttons from the admin flag. Button,
' key and mouse events lead to EditTransportationRule or the remove handler, which write through
' SimplyShippingIO and then patch the cached list instead of reloading it. Every rebind goes
' through SetDataGridViewItems, which filters the cache again with the current search text and
' refreshes the button states.
Imports TELTATRA.PELSALIA.Base
Imports TELTATRA.PELSALIA.Base.Client
Imports TELTATRA.PELSALIA.Base.IO
Imports TELTATRA.PELSALIA.OBDALIO.View.Common.Edit
Imports TELTATRA.PELSALIA.OBDALIO.View.Interfaces

Public Class frmTransportationRuleList
    Implements IObjectSelection

#Region "Public Properties"
    Public ReadOnly Property SelectedObjectId As Integer Implements IObjectSelection.SelectedObjectId
        Get
            If DataGridViewTransportationRuleEntryList.SelectedRows.Count > 0 Then
                ' The first cell of the first selected row is taken as the rule ID, so column 0 of
                ' the bound entries must hold the ID.
                Return DataGridViewTransportationRuleEntryList.SelectedRows(0).Cells(0).Value
            Else
                Return 0
            End If
        End Get
    End Property
#End Region

#Region "Private Fields"
    ''' <summary>
    ''' Filled once in the constructor and then kept in step by edit and remove. The grid is bound
    ''' to copies or filtered subsets of it, never to this list itself.
    ''' </summary>
    Private transportationRuleListEntries As New List(Of TransportationRuleListEntry)
#End Region

#Region "Constructor"
    Public Sub New(Optional SelectedTransportationRuleId As Integer = 0)

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.

        transportationRuleListEntries = SimplyShippingIO.GetTransportationRuleListEntries()
        SetDataGridViewItems()
        ' Runs after binding because it indexes grid rows by cache position. That only lines up
        ' here, where the grid shows the full unfiltered copy in the same order.
        SetTransportationRuleEntrySelection(SelectedTransportationRuleId)

        ' Sets all three buttons from the admin flag alone, overriding the row-count check that
        ' SetButtons made during binding.
        SetUserSettings()

    End Sub
#End Region

#Region "Private Methods"
    Private Sub SetUserSettings()
        ButtonNewTransportationRule.Enabled = AppUser.IsAdmin
        ButtonEditTransportationRule.Enabled = AppUser.IsAdmin
        ButtonRemoveTransportationRule.Enabled = AppUser.IsAdmin
    End Sub

    Private Sub ButtonNewTransportationRule_Click(sender As Object, e As EventArgs) Handles ButtonNewTransportationRule.Click
        EditTransportationRule(0)
    End Sub

    Private Sub ButtonEditTransportationRule_Click(sender As Object, e As EventArgs) Handles ButtonEditTransportationRule.Click
        EditTransportationRule(SelectedObjectId)
    End Sub

    Private Sub ButtonRemoveTransportationRule_Click(sender As Object, e As EventArgs) Handles ButtonRemoveTransportationRule.Click
        ' Repeats the admin check from the button state, so the store is not touched for non-admin
        ' users.
        If Not AppUser.IsAdmin Then
            Exit Sub
        End If
        If (MsgBox(My.Resources.Request_RemoveItem, MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes) Then
            ' SelectedObjectId is still the same row here, because the grid is not rebound until
            ' after the cache entry is removed.
            SimplyShippingIO.RemoveTransportationRule(SelectedObjectId)
            transportationRuleListEntries.RemoveAt(transportationRuleListEntries.FindIndex(Function(entry) entry.ID = SelectedObjectId))
            ' Rebinds with the current search text so the filter stays applied after the removal.
            SetDataGridViewItems(TextBoxFullTextSearch.Text.ToLower)
        End If
    End Sub

    Private Sub TextBoxFullTextSearch_TextChanged(sender As Object, e As EventArgs) Handles TextBoxFullTextSearch.TextChanged
        SetDataGridViewItems(TextBoxFullTextSearch.Text.ToLower)
    End Sub

    Private Sub DataGridViewTransportationRuleEntryList_ColumnHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DataGridViewTransportationRuleEntryList.ColumnHeaderMouseClick
        SetButtons()
    End Sub

    Private Sub DataGridViewTransportationRuleEntryList_KeyDown(sender As Object, e As KeyEventArgs) Handles DataGridViewTransportationRuleEntryList.KeyDown
        ' KeyData must equal Enter exactly, so Shift+Enter or Ctrl+Enter does not open the editor.
        If e.KeyData = Keys.Enter Then
            EditTransportationRule(SelectedObjectId)
        End If
    End Sub

    Private Sub DataGridViewTransportationRuleEntryList_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridViewTransportationRuleEntryList.CellClick
        SetButtons()
    End Sub

    Private Sub DataGridViewTransportationRuleEntryList_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridViewTransportationRuleEntryList.CellDoubleClick
        EditTransportationRule(SelectedObjectId)
    End Sub

    Private Sub SetDataGridViewItems(Optional Filter As String = "")

        Dim FilteredTransportationRuleListEntries As List(Of TransportationRuleListEntry)
        If String.IsNullOrEmpty(Filter) Then
            ' A copy of the field list (see frmTemplateTextList), taken anew on each rebind.
            FilteredTransportationRuleListEntries = transportationRuleListEntries.ToList()
        Else
            ' Keeps the entries whose Filter string contains the text. Contains is case-sensitive,
            ' so typing "Ex" searches for "ex".
            FilteredTransportationRuleListEntries = transportationRuleListEntries.FindAll(Function(entry) entry.Filter.Contains(Filter))
        End If

        ' Clears the old binding before the new list is attached, so the grid rebuilds from the
        ' new list.
        Me.DataGridViewTransportationRuleEntryList.DataSource = Nothing
        Me.DataGridViewTransportationRuleEntryList.DataSource = FilteredTransportationRuleListEntries
        SetButtons()

    End Sub

    Private Sub SetTransportationRuleEntrySelection(SelectedTransportationRuleId As Integer)

        'Try to find previous selected transportation rule
        If SelectedTransportationRuleId > 0 Then
            Dim MatchIndex As Integer = transportationRuleListEntries.FindIndex(Function(entry) entry.ID = SelectedTransportationRuleId)
            ' The cache index is used as the row index, and the bounds check keeps an out-of-range
            ' index from being used. For example, rule 17 at cache index 3 selects row 3 and
            ' scrolls it to the top.
            If (MatchIndex >= 0) And (MatchIndex < DataGridViewTransportationRuleEntryList.Rows.Count) Then
                DataGridViewTransportationRuleEntryList.Rows(MatchIndex).Selected = True
                DataGridViewTransportationRuleEntryList.FirstDisplayedScrollingRowIndex = MatchIndex
            End If

        Else
            ' With no preselected ID, the first row is selected if the grid has any rows.
            If DataGridViewTransportationRuleEntryList.RowCount > 0 Then
                DataGridViewTransportationRuleEntryList.Rows(0).Selected = True
            End If
        End If

    End Sub

    Private Sub SetButtons()
        ' Edit and remove need both admin rights and at least one row.
        ButtonEditTransportationRule.Enabled = AppUser.IsAdmin AndAlso (DataGridViewTransportationRuleEntryList.RowCount > 0)
        ButtonRemoveTransportationRule.Enabled = AppUser.IsAdmin AndAlso (DataGridViewTransportationRuleEntryList.RowCount > 0)
    End Sub

    Private Sub EditTransportationRule(TransportationRuleItemId As Integer)

        If Not AppUser.IsAdmin Then
            Exit Sub
        End If

        ' An ID of 0 or less means a new rule from GetNew; otherwise the rule is loaded from the
        ' store.
        Dim TransportationRule As TransportationRule = If((TransportationRuleItemId <= 0), TransportationRule.GetNew, SimplyShippingIO.GetTransportationRule(TransportationRuleItemId))

        With New TELTATRA.PELSALIA.OBDALIO.View.Common.Edit.FormTransportationRule(TransportationRule)
            If (.ShowDialog = Windows.Forms.DialogResult.OK) Then
                ' Saves only on OK; the dialog edits the same object that was passed to it.
                SimplyShippingIO.SetTransportationRule(TransportationRule)

                If TransportationRuleItemId <= 0 Then
                    ' A new rule is appended first so that the FindIndex below finds its ID.
                    transportationRuleListEntries.Add(SimplyShippingIO.GetTransportationRuleListEntry(TransportationRule.ID))
                End If

                ' Replaces the cached entry with a fresh copy from the store, so the edited values
                ' show up in the list and in its search text.
                transportationRuleListEntries(transportationRuleListEntries.FindIndex(Function(entry) entry.ID = TransportationRule.ID)) = SimplyShippingIO.GetTransportationRuleListEntry(TransportationRule.ID)
                SetDataGridViewItems(TextBoxFullTextSearch.Text.ToLower)
            End If

            ' Closes and disposes the dialog on every result, not only on OK.
            .Close()
            .Dispose()
        End With
    End Sub
#End Region


End Class
