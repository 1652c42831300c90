' Shows the user's template texts in a grid, with a text filter and buttons to add, edit, remove
' or pick one. The entries are loaded once into a cached list. Each add, edit or remove first
' writes through IO.SimplyShippingIO, then patches the cache with the entry read back from the
' store, and rebinds the grid using the current lowercased filter. SetButtons runs after every
' rebind and after grid clicks. When HasApplyButton is set, Enter and double-click close the
' dialog with OK, and the caller reads SelectedTemplateTextId; otherwise they open the editor.
Imports TELTATRA.PELSALIA.Base
Imports TELTATRA.PELSALIA.Base.Client

Public Class frmTemplateTextList
    ''' <summary>
    ''' Cached entries that every rebind starts from; the grid is only ever bound to a copy or a
    ''' filtered subset of it.
    ''' </summary>
    Private templateTextEntryList As New List(Of TemplateTextListEntry)
    Private _hasApplyButton As Boolean = True
#Region "Constructor"
    Sub New()

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        templateTextEntryList = IO.SimplyShippingIO.GetTemplateTextListEntries(AppUser)
        ' No filter is passed here, so every cached entry is shown at first.
        SetDataGridViewItems()

    End Sub
#End Region
#Region "Properties"
    Property HasApplyButton As Boolean
        Get
            Return Me._hasApplyButton
        End Get
        Set(ByVal value As Boolean)
            Me._hasApplyButton = value
            ' This compares with the button's current Enabled state, not the old flag. For
            ' example, with rows present and the button disabled, setting True differs, so
            ' SetButtons runs and enables it.
            If value <> Me.ButtonApplyTemplateText.Enabled Then
                Me.SetButtons()
            End If
        End Set
    End Property
    ReadOnly Property SelectedTemplateTextId As Integer
        Get
            Dim result As Integer
            ' With no selected row the result is 0, the same id the new button passes to the
            ' editor.
            If Me.DataGridViewTemplateTextEntryList.SelectedRows.Count = 0 Then
                result = 0
            Else
                ' Reads the "ID" column of the first selected row, which comes from the bound
                ' TemplateTextListEntry.
                result = CInt(Me.DataGridViewTemplateTextEntryList.SelectedRows(0).Cells("ID").Value)
            End If
            Return result
        End Get
    End Property
#End Region
#Region "ToolstripButton Events"
    Private Sub ButtonNewTemplateText_Click(sender As Object, e As EventArgs) Handles ButtonNewTemplateText.Click
        Dim frmEditTemplateText As New frmEditTemplateText(0)

        If frmEditTemplateText.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            IO.SimplyShippingIO.SetTemplateText(frmEditTemplateText.TemplateText, AppUser)
            ' The new entry is fetched again by the dialog's TemplateText ID after saving, so the
            ' cache holds the store's list form rather than the edited object.
            Me.templateTextEntryList.Add(IO.SimplyShippingIO.GetTemplateTextListEntry(frmEditTemplateText.TemplateText.ID, AppUser))
            Me.SetDataGridViewItems(Me.TextDataIOFullTextFilter.ValueText.ToLower())
        End If
        frmEditTemplateText.Dispose()

    End Sub
    Private Sub ButtonEditTemplateText_Click(sender As Object, e As EventArgs) Handles ButtonEditTemplateText.Click

        Dim frmEditTemplateText As New frmEditTemplateText(SelectedTemplateTextId)

        If frmEditTemplateText.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            IO.SimplyShippingIO.SetTemplateText(frmEditTemplateText.TemplateText, AppUser)
            ' The entry is replaced at its found index, so its position in the cache stays the
            ' same.
            Me.templateTextEntryList(Me.templateTextEntryList.FindIndex(Function(entry As TemplateTextListEntry) As Boolean
                                                                            Return entry.ID = Me.SelectedTemplateTextId
                                                                        End Function)) = IO.SimplyShippingIO.GetTemplateTextListEntry(Me.SelectedTemplateTextId, AppUser)
            Me.SetDataGridViewItems(Me.TextDataIOFullTextFilter.ValueText.ToLower())
        End If
        frmEditTemplateText.Dispose()

    End Sub
    Private Sub ButtonRemoveTemplateText_Click(sender As Object, e As EventArgs) Handles ButtonRemoveTemplateText.Click

        If MsgBox(My.Resources.FormTemplateTextList_RequestMessage_RemoveTemplateText, MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            ' The store is updated before the cache; the grid still shows the removed row until
            ' the rebind below.
            IO.SimplyShippingIO.RemoveTemplateText(Me.SelectedTemplateTextId, AppUser)
            Me.templateTextEntryList.RemoveAt(Me.templateTextEntryList.FindIndex(Function(entry As TemplateTextListEntry) As Boolean
                                                                                     Return entry.ID = Me.SelectedTemplateTextId
                                                                                 End Function))
            Me.SetDataGridViewItems(Me.TextDataIOFullTextFilter.ValueText.ToLower())
        End If

    End Sub
    Private Sub ButtonApplyTemplateText_Click(sender As Object, e As EventArgs) Handles ButtonApplyTemplateText.Click

        ' Closing with OK hands the selection back to the caller, which reads
        ' SelectedTemplateTextId after ShowDialog returns.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub
#End Region
#Region "ListViewProductPresets Events"
    Private Sub TextDataIOFullTextSearch_ValueTextChanged(sender As Object, e As EventArgs) Handles TextDataIOFullTextFilter.ValueTextChanged

        ' Contains in SetDataGridViewItems compares case-sensitively, so every caller passes the
        ' filter text lowercased.
        Me.SetDataGridViewItems(Me.TextDataIOFullTextFilter.ValueText.ToLower())

    End Sub
    Private Sub DataGridViewTemplateTextEntryList_ColumnHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DataGridViewTemplateTextEntryList.ColumnHeaderMouseClick
        Me.SetButtons()
    End Sub
    Private Sub DataGridViewTemplateTextEntryList_KeyDown(sender As Object, e As KeyEventArgs) Handles DataGridViewTemplateTextEntryList.KeyDown
        ' KeyData must equal Enter exactly, so Enter with a modifier key such as Shift does not
        ' match.
        If e.KeyData = Keys.Enter Then
            If Me.HasApplyButton Then
                Me.DialogResult = System.Windows.Forms.DialogResult.OK
                Me.Close()
            Else
                Me.EditTemplateText(Me.SelectedTemplateTextId)
            End If
        End If
    End Sub
    Private Sub DataGridViewTemplateTextEntryList_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridViewTemplateTextEntryList.CellClick
        Me.SetButtons()
    End Sub
    Private Sub DataGridViewTemplateTextEntryList_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridViewTemplateTextEntryList.CellDoubleClick
        If Me.HasApplyButton Then
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
        Else
            Me.EditTemplateText(Me.SelectedTemplateTextId)
        End If
    End Sub
#End Region
#Region "Subs"
    ''' <summary>
    ''' For example, Filter "box" keeps only entries whose Filter property contains "box"; an empty
    ''' or Nothing filter keeps all of them.
    ''' </summary>
    Private Sub SetDataGridViewItems(Optional ByVal Filter As String = "")
        Dim filteredAssemblies As List(Of TemplateTextListEntry)

        If String.IsNullOrEmpty(Filter) Then
            ' With no filter, the grid is bound to a copy of the cached list: Mono keeps the position of
            ' a list bound before, which is out of range once a row is removed.
            filteredAssemblies = Me.templateTextEntryList.ToList()
        Else
            ' FindAll returns a new list, so the grid never binds the cache itself.
            filteredAssemblies = Me.templateTextEntryList.FindAll(Function(entry As TemplateTextListEntry) entry.Filter.Contains(Filter))
        End If

        ' Clearing DataSource first makes the grid drop the old binding before the new list is
        ' attached.
        Me.DataGridViewTemplateTextEntryList.DataSource = Nothing
        Me.DataGridViewTemplateTextEntryList.DataSource = filteredAssemblies

        Me.SetButtons()

    End Sub
    Private Sub SetButtons()
        Me.ButtonEditTemplateText.Enabled = Me.DataGridViewTemplateTextEntryList.RowCount > 0
        Me.ButtonRemoveTemplateText.Enabled = Me.DataGridViewTemplateTextEntryList.RowCount > 0
        ' Apply is enabled only when rows exist and the form was set up with an apply button.
        Me.ButtonApplyTemplateText.Enabled = (Me.DataGridViewTemplateTextEntryList.RowCount > 0) And Me._hasApplyButton
    End Sub
    ''' <summary>
    ''' Unlike the edit button handler, this uses the id passed in rather than reading the grid
    ''' selection again after the dialog closes.
    ''' </summary>
    Private Sub EditTemplateText(TemplateTextId As Integer)
        Dim frmEditTemplateText As New frmEditTemplateText(TemplateTextId)

        If frmEditTemplateText.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            IO.SimplyShippingIO.SetTemplateText(frmEditTemplateText.TemplateText, AppUser)
            Me.templateTextEntryList(Me.templateTextEntryList.FindIndex(Function(entry As TemplateTextListEntry) As Boolean
                                                                            Return entry.ID = TemplateTextId
                                                                        End Function)) = IO.SimplyShippingIO.GetTemplateTextListEntry(TemplateTextId, AppUser)
            Me.SetDataGridViewItems(Me.TextDataIOFullTextFilter.ValueText.ToLower())
        End If
        frmEditTemplateText.Dispose()

    End Sub
#End Region

End Class
