' Lists the stored users in a grid and lets the operator add, edit and remove them, within the
' licensed maximum number of users. The constructor loads an in-memory list once. Each change is
' written through SimplyShippingIO, and the same list is then patched instead of being reloaded.
' SetDataGridViewItems rebinds the grid from that list, filtered by the lower-cased search text,
' and ends by refreshing the buttons. SetUserOfUsers follows every addition or removal so the
' count label matches the grid.
Imports TELTATRA.PELSALIA.Base
Imports TELTATRA.PELSALIA.Base.App
Imports TELTATRA.PELSALIA.Base.IO
Imports TELTATRA.PELSALIA.App.Security

Public Class frmUserList
    Private userEntryList As List(Of UserListEntry) = New List(Of UserListEntry)
    ''' <summary>
    ''' Holds 1 only until the constructor replaces it with the licence limit.
    ''' </summary>
    Private maxCountOfUsers As Integer = 1

    Public ReadOnly Property SelectedUserId() As Integer
        Get
            ' With no selected row this returns 0. Otherwise only the first selected row is read,
            ' from its ID column.
            If DataGridViewUserEntryList.SelectedRows.Count = 0 Then
                Return 0
            Else
                Return CInt(DataGridViewUserEntryList.SelectedRows.Item(0).Cells("ID").Value)
            End If
        End Get
    End Property

    Public Sub New()
        InitializeComponent()
        ' -------------------------------------------
        ' load user and set user stateful properties
        ' -------------------------------------------
        userEntryList = SimplyShippingIO.GetUserListEntries
        ' The limit must be set before binding, because SetButtons and SetUserOfUsers both read
        ' maxCountOfUsers.
        maxCountOfUsers = License.GetInstance.MaximumCountOfUsers
        SetDataGridViewItems()
        SetUserOfUsers()
    End Sub

    Private Sub ButtonNewUser_Click(sender As Object, e As EventArgs) Handles ButtonNewUser.Click
        Dim dialog = New frmEditUser(0)
        If dialog.ShowDialog = DialogResult.OK Then
            SimplyShippingIO.SetUser(dialog.User)
            ' The saved user's entry is fetched by its ID and appended, and the current search
            ' text is reapplied so the grid keeps its filter.
            userEntryList.Add(SimplyShippingIO.GetUserListEntry(dialog.User.ID))
            SetDataGridViewItems(TextDataIOFullTextSearch.ValueText.ToLower)
            SetUserOfUsers()
        End If
        dialog.Dispose()
    End Sub

    Private Sub ButtonEditUser_Click(sender As Object, e As EventArgs) Handles ButtonEditUser.Click
        Dim dialog = New frmEditUser(SelectedUserId)
        If dialog.ShowDialog = DialogResult.OK Then
            SimplyShippingIO.SetUser(dialog.User)
            ' Swaps in a fresh entry at the index whose ID matches the selected row, so the list
            ' order stays the same; the count label is not touched because the number of users is
            ' unchanged.
            userEntryList(userEntryList.FindIndex(Function(ByVal entry As UserListEntry) entry.ID = SelectedUserId)) = SimplyShippingIO.GetUserListEntry(SelectedUserId)
            SetDataGridViewItems(TextDataIOFullTextSearch.ValueText.ToLower)
        End If
        dialog.Dispose()
    End Sub

    Private Sub ButtonRemoveUser_Click(sender As Object, e As EventArgs) Handles ButtonRemoveUser.Click
        ' The user currently signed in (AppUser) cannot remove themselves.
        If SelectedUserId = AppUser.ID Then
            MsgBox(My.Resources.FormUserList_ErrorMessage_RemoveUserNotPossible, vbInformation)
        Else
            If MsgBox(My.Resources.FormUserList_RequestMessage_RemoveUser, vbQuestion + vbYesNo) = MsgBoxResult.Yes Then
                SimplyShippingIO.RemoveUser(SelectedUserId)
                ' Mirrors the removal in the local list before rebinding.
                userEntryList.RemoveAt(userEntryList.FindIndex(Function(ByVal entry As UserListEntry) entry.ID = SelectedUserId))
                SetDataGridViewItems(TextDataIOFullTextSearch.ValueText.ToLower)
                SetUserOfUsers()
            End If
        End If
    End Sub

    Private Sub TextDataIOFullTextSearch_ValueTextChanged(sender As Object, e As EventArgs) Handles TextDataIOFullTextSearch.ValueTextChanged
        SetDataGridViewItems(TextDataIOFullTextSearch.ValueText.ToLower)
    End Sub

    Private Sub DataGridViewUserEntryList_ColumnHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DataGridViewUserEntryList.ColumnHeaderMouseClick
        SetButtons()
    End Sub

    Private Sub DataGridViewUserEntryList_KeyDown(sender As Object, e As KeyEventArgs) Handles DataGridViewUserEntryList.KeyDown
        ' Enter opens the same edit path as a double-click on a cell.
        If e.KeyData = Keys.Enter Then
            EditUser(SelectedUserId)
        End If
    End Sub

    Private Sub DataGridViewUserEntryList_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridViewUserEntryList.CellClick
        SetButtons()
    End Sub

    Private Sub DataGridViewUserEntryList_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridViewUserEntryList.CellDoubleClick
        EditUser(SelectedUserId)
    End Sub

    Private Sub SetDataGridViewItems(Optional ByVal Filter As String = "")
        ' An empty filter binds a copy of userEntryList (see frmTemplateTextList).
        Dim userEntryListFilter = If(String.IsNullOrEmpty(Filter), userEntryList.ToList(), userEntryList.FindAll(Function(ByVal entry As UserListEntry) entry.Filter.Contains(Filter)))
        ' Clearing DataSource first drops the old binding before the new list is attached.
        DataGridViewUserEntryList.DataSource = Nothing
        DataGridViewUserEntryList.DataSource = userEntryListFilter
        SetButtons()
    End Sub

    Private Sub SetButtons()
        ' The button counts grid rows: for example, with a maximum of 3 and 3 rows, 3 < 3 is
        ' false, so it is disabled.
        ButtonNewUser.Enabled = DataGridViewUserEntryList.Rows.Count < maxCountOfUsers
        ButtonEditUser.Enabled = DataGridViewUserEntryList.RowCount > 0
        ButtonRemoveUser.Enabled = DataGridViewUserEntryList.RowCount > 0
    End Sub

    Private Sub SetUserOfUsers()
        ' Reads the row count after binding, so it must run after SetDataGridViewItems.
        LabelUserOfUsers.Text = String.Format(My.Resources.FormEditUser_LabelUserOfUsers_Text, DataGridViewUserEntryList.Rows.Count, maxCountOfUsers)
    End Sub

    ''' <summary>
    ''' Same save-and-replace steps as ButtonEditUser_Click, but keyed on the ID passed in rather
    ''' than on a re-read of the selection.
    ''' </summary>
    Private Sub EditUser(ByVal UserId As Integer)
        Dim dialog = New frmEditUser(UserId)
        If dialog.ShowDialog = DialogResult.OK Then
            SimplyShippingIO.SetUser(dialog.User)
            userEntryList(userEntryList.FindIndex(Function(ByVal entry As UserListEntry) entry.ID = UserId)) = SimplyShippingIO.GetUserListEntry(UserId)
            SetDataGridViewItems(TextDataIOFullTextSearch.ValueText.ToLower)
        End If
        dialog.Dispose()
    End Sub
End Class
