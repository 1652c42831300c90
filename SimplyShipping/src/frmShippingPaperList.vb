' Dialog that lists the shipping papers for the current transport mode, narrows them by search
' text, and lets the user remove one of their own entries or load the selected one into
' ShippingPaperViewModel and close with OK. shippingPaperEntryList holds the loaded entries, and
' the grid is bound either to that list or to a filtered copy of it. On load the data is fetched,
' bound, the paper already held by the view model is selected, and the buttons are updated, in
' that order.
Option Compare Text

Imports TELTATRA.PELSALIA.Base.Client
Imports TELTATRA.PELSALIA.Base.IO
Imports TELTATRA.PELSALIA.App.Security

Public Class frmShippingPaperList
    Private shippingPaperEntryList As List(Of ShippingPaperListEntry)
    Private ReadOnly Property SelectedShippingPaperId As Integer
        Get
            ' Reads the first selected row and yields 0 when nothing is selected; the cell Object
            ' is converted implicitly to Integer.
            Return If(DataGridViewShippingPaperEntryList.SelectedRows.Count > 0, DataGridViewShippingPaperEntryList.SelectedRows(0).Cells("ID").Value, 0)
        End Get
    End Property
    Private ReadOnly Property SelectedShippingPaperUser As String
        Get
            Return If(DataGridViewShippingPaperEntryList.SelectedRows.Count > 0, DataGridViewShippingPaperEntryList.SelectedRows(0).Cells("User").Value, String.Empty)
        End Get
    End Property

    Private Sub frmShippingPaper_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetDataSource(False)
        SetDataGridViewItems()
        SetShippingPaperEntrySelection()
        SetButtons()
    End Sub

    Private Sub SetDataSource(ByVal ShowAllUsers As Boolean)
        If ShowAllUsers Then
            shippingPaperEntryList = SimplyShippingIO.GetAllShippingPaperListEntries(ShippingPaperViewModel.TransportMode)
        Else
            shippingPaperEntryList = SimplyShippingIO.GetShippingPaperListEntries(ShippingPaperViewModel.TransportMode, AppUser)
        End If
    End Sub

    Private Sub SetShippingPaperEntrySelection()
        If ShippingPaperViewModel.ShippingPaper.ID > 0 Then
            ' The index comes from the full list but is used as a grid row, so it matches only
            ' while the grid shows the unfiltered list, as it does right after an unfiltered
            ' SetDataGridViewItems. The range check keeps Rows(index) from failing.
            Dim index As Integer = shippingPaperEntryList.FindIndex(Function(value) value.ID = ShippingPaperViewModel.ShippingPaper.ID)
            If index >= 0 And index < DataGridViewShippingPaperEntryList.Rows.Count Then
                DataGridViewShippingPaperEntryList.Rows(index).Selected = True
            End If
        ElseIf DataGridViewShippingPaperEntryList.RowCount > 0 Then
            ' With no current paper (ID 0 or less), the first row is selected.
            DataGridViewShippingPaperEntryList.Rows(0).Selected = True
        End If
    End Sub

    Private Sub TextDataIOFullTextSearch_ValueTextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TextDataIOFullTextSearch.ValueTextChanged
        ' Rebinding calls SetButtons, which moves focus to the apply button, so focus is returned
        ' to the search box to keep typing.
        SetDataGridViewItems(TextDataIOFullTextSearch.ValueText)
        TextDataIOFullTextSearch.Focus()
    End Sub

    Private Sub CheckBoxAllUsers_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxAllUsers.CheckedChanged
        ' The User column is shown only while entries from every user are listed.
        DataGridViewShippingPaperEntryList.Columns("User").Visible = CheckBoxAllUsers.Checked
        SetDataSource(CheckBoxAllUsers.Checked)
        SetDataGridViewItems()
        SetShippingPaperEntrySelection()
    End Sub

    Private Sub ButtonRemoveShippingPaper_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRemoveShippingPaper.Click
        ' Removal is refused for the paper currently loaded in the view model and for other users'
        ' papers. For example, with nothing selected the ID is 0 and the user is empty, so a view
        ' model holding ID 0 is also refused.
        If ShippingPaperViewModel.ShippingPaper.ID = SelectedShippingPaperId Or AppUser.Login.ToLower <> SelectedShippingPaperUser.ToLower Then
            MsgBox(My.Resources.Resources.FormShippingPaperList_ErrorMessage_RemoveShippingPaperNotPossible, MsgBoxStyle.Exclamation)
        Else
            If MsgBox(My.Resources.Resources.FormShippingPaperList_RequestMessage_RemoveShippingPaper, MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                SimplyShippingIO.RemoveShippingPaper(SelectedShippingPaperId, AppUser)
                ' The entry is also dropped from the in-memory list so the grid can be rebound
                ' with the current search text without reloading. Under Option Compare Text the
                ' User comparison ignores case.
                shippingPaperEntryList.RemoveAt(shippingPaperEntryList.FindIndex(Function(entry) entry.ID = SelectedShippingPaperId And entry.User = SelectedShippingPaperUser))
                SetDataGridViewItems(TextDataIOFullTextSearch.ValueText)
            End If
        End If
    End Sub

    Private Sub ButtonApplyShippingPaper_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonApplyShippingPaper.Click
        SetShippingPaperFromSelection()
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub DataGridViewShippingPaperEntryList_RowsRemoved(ByVal sender As Object, ByVal e As DataGridViewRowsRemovedEventArgs) Handles DataGridViewShippingPaperEntryList.RowsRemoved
        SetButtons()
    End Sub

    Private Sub DataGridViewShippingPaperEntryList_CellMouseDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs) Handles DataGridViewShippingPaperEntryList.CellMouseDoubleClick
        ' Double-clicking a cell follows the same path as the apply button.
        SetShippingPaperFromSelection()
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub SetShippingPaperFromSelection()
        ' Own papers are loaded with Nothing as the second argument. Another user's paper is
        ' loaded with that user's record, and the result of Copy is what the view model receives.
        If AppUser.Login.ToLower = SelectedShippingPaperUser.ToLower Then
            ShippingPaperViewModel.SetShippingPaper(GetShippingPaper(SelectedShippingPaperId, Nothing))
        Else
            ShippingPaperViewModel.SetShippingPaper(GetShippingPaper(SelectedShippingPaperId, SimplyShippingIO.GetUser(SelectedShippingPaperUser)).Copy)
        End If
    End Sub

    Private Sub SetDataGridViewItems(Optional ByVal Filter As String = Nothing)
        Dim entrylistTemp As List(Of ShippingPaperListEntry)
        If String.IsNullOrEmpty(Filter) Then
            entrylistTemp = shippingPaperEntryList
        Else
            ' String.Contains is not affected by Option Compare Text, so this match is ordinal and
            ' case-sensitive.
            entrylistTemp = shippingPaperEntryList.FindAll(Function(entry) entry.Filter.Contains(Filter))
        End If
        ' Clearing DataSource first forces a rebind even when the same list instance is assigned
        ' again, as after an in-place RemoveAt.
        DataGridViewShippingPaperEntryList.DataSource = Nothing
        DataGridViewShippingPaperEntryList.DataSource = entrylistTemp
        SetButtons()
    End Sub

    Private Sub SetButtons()
        Dim appLicense As License = License.GetInstance
        ' The checkbox appears only for a server version with a server installation login.
        CheckBoxAllUsers.Visible = appLicense.IsServerVersion() And appLicense.ServerInstallationLogin
        ButtonRemoveShippingPaper.Enabled = DataGridViewShippingPaperEntryList.RowCount > 0
        ButtonApplyShippingPaper.Enabled = DataGridViewShippingPaperEntryList.RowCount > 0
        If DataGridViewShippingPaperEntryList.RowCount > 0 Then
            ButtonApplyShippingPaper.Focus()
        End If
    End Sub
End Class
