' Shows a list of address entries, either the current user's or every user's, filters it by search
' text, and lets the user create, edit, copy, remove or pick an address. The field
' addressEntryListUser is a local mirror of the stored entries: each change is first saved through
' SimplyShippingIO, then patched into that list, then SetDataGridViewItems rebinds the grid and
' refreshes the buttons through SetButtons. SelectedAddressId is always taken from the grid's
' first selected row. On load, the list must be fetched and bound before the preselection runs,
' because row indexes come from the bound grid.
Imports System.Windows.Forms.DataGridView

Imports TELTATRA.PELSALIA.Base
Imports TELTATRA.PELSALIA.Base.Client
Imports TELTATRA.PELSALIA.Base.IO
Imports TELTATRA.PELSALIA.OBDALIO.View.Common.Edit
Imports TELTATRA.PELSALIA.OBDALIO.View.Server
Imports ControlsLib.Extension.ToolTip
Imports SimplyShipping.My.Resources

Public Class frmAdressList
	''' <summary>
	''' Holds every entry for the current scope. The grid never binds this list directly; it only
	''' ever gets a copy or a filtered subset.
	''' </summary>
	Private addressEntryListUser As List(Of AddressListEntry) = New List(Of AddressListEntry)
	Public Property SelectedAddressId As Integer = 0

	Private _hasApplyButton As Boolean = True
	Public Property HasApplyButton() As Boolean
		Get
			Return _hasApplyButton
		End Get
		Set(ByVal value As Boolean)
			_hasApplyButton = value
			' Buttons are refreshed only when the new value differs from the Apply button's
			' current Enabled state. For example, setting False while Apply is enabled disables it
			' at once.
			If Not value = ButtonApplyAddress.Enabled Then SetButtons()
		End Set
	End Property

	Private Sub frmAdress_Load(sender As Object, e As EventArgs) Handles MyBase.Load
		Call SetDataSource(False)
		Call SetDataGridViewItems
		Call SetAdddressEntrySelection
	End Sub

	Private Sub SetDataSource(ByVal ShowAllUsers As Boolean)
		If ShowAllUsers = True Then
			addressEntryListUser = SimplyShippingIO.GetAllAddressListEntries()
			Exit Sub
		End If

		addressEntryListUser = SimplyShippingIO.GetAddressListEntries(AppUser)
	End Sub

	Private Sub CheckBoxAllUsers_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxAllUsers.CheckedChanged
		' The User column is shown only in all-users mode. After reloading, the grid is rebound
		' without the search filter.
		Me.DataGridViewAddressEntryList.Columns("User").Visible = Me.CheckBoxAllUsers.Checked
		Call SetDataSource(CheckBoxAllUsers.Checked)
		Call SetDataGridViewItems()
		Call SetAdddressEntrySelection()
	End Sub

	Private Sub ButtonNewAddress_Click(sender As Object, e As System.EventArgs) Handles ButtonNewAddress.Click
		Dim form As New FormAddress(0)
		If form.ShowDialog() = DialogResult.OK Then
			SimplyShippingIO.SetAddress(form.Address, AppUser)
			' The new entry is appended, so it shows as the last row when it matches the search text.
			addressEntryListUser.Add(SimplyShippingIO.GetAddressListEntry(form.Address.ID, AppUser))
			Call SetDataGridViewItems(TextBoxFullTextSearch.Text.ToLower())
		End If
		form.Dispose()
	End Sub

	Private Sub ButtonEditAddress_Click(sender As Object, e As EventArgs) Handles ButtonEditAddress.Click
		Call SetSelectedAddressId()
		Dim form As New FormAddress(SimplyShippingIO.GetAddress(SelectedAddressId, AppUser))
		If form.ShowDialog() = DialogResult.OK Then
			SimplyShippingIO.SetAddress(form.Address, AppUser)
			' The edited entry replaces the old one at the same index, so its row keeps its
			' position instead of moving to the end.
			addressEntryListUser(addressEntryListUser.FindIndex(Function(entry) entry.ID = SelectedAddressId)) = SimplyShippingIO.GetAddressListEntry(SelectedAddressId, AppUser)
			Call SetDataGridViewItems(TextBoxFullTextSearch.Text.ToLower())
		End If
		form.Dispose()
	End Sub

	Private Sub ButtonCopyAddress_Click(sender As Object, e As EventArgs) Handles ButtonCopyAddress.Click
		Call SetSelectedAddressId()
		' The dialog edits a Copy of the loaded address, so saving it adds a separate entry rather
		' than changing the source, and that entry is appended.
		Dim form As New FormAddress(SimplyShippingIO.GetAddress(SelectedAddressId, AppUser).Copy)
		If form.ShowDialog() = DialogResult.OK Then
			SimplyShippingIO.SetAddress(form.Address, AppUser)
			addressEntryListUser.Add(SimplyShippingIO.GetAddressListEntry(form.Address.ID, AppUser))
			Call SetDataGridViewItems(TextBoxFullTextSearch.Text.ToLower())
		End If
		form.Dispose()
	End Sub

	Private Sub ButtonRemove_Click(sender As Object, e As EventArgs) Handles ButtonRemoveAddress.Click
		' Without a selected row there is no ID to delete, so a message is shown and nothing is
		' removed.
		If DataGridViewAddressEntryList.SelectedRows.Count = 0 Then
			MsgBox(MSG_FRMADRESS_1, MsgBoxStyle.Exclamation)
			Exit Sub
		End If

		Dim adressToDelete As Integer = DataGridViewAddressEntryList.SelectedRows(0).Cells("ID").Value
		If MsgBox(FormAddressList_RequestMessage_RemoveAddress, MsgBoxStyle.Question + vbYesNo) = MsgBoxResult.Yes Then
			SimplyShippingIO.RemoveAddress(adressToDelete, AppUser)
			' The entry is removed from the store first, then from the local list by matching ID
			' rather than by grid row, because the grid may be filtered or ordered differently.
			addressEntryListUser.RemoveAt(addressEntryListUser.FindIndex(Function(entry) entry.ID = adressToDelete))
			Call SetDataGridViewItems(TextBoxFullTextSearch.Text.ToLower())
		End If
	End Sub

	Private Sub ButtonApply_Click(sender As Object, e As EventArgs) Handles ButtonApplyAddress.Click
		Call ApplyAndClose()
	End Sub

	Private Sub TextBoxFullTextSearch_TextChanged(sender As Object, e As EventArgs) Handles TextBoxFullTextSearch.TextChanged
		' The text is lowercased before filtering. An entry matches only if its Filter string
		' contains that lowercased text as-is.
		Call SetDataGridViewItems(TextBoxFullTextSearch.Text.ToLower())
	End Sub

	Private Sub DataGridViewAddressEntryList_ColumnHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DataGridViewAddressEntryList.ColumnHeaderMouseClick
		Call SetButtons()
	End Sub

	Private Sub DataGridViewAddressEntryList_KeyDown(sender As Object, e As KeyEventArgs) Handles DataGridViewAddressEntryList.KeyDown
		' Enter either returns the selection or opens the editor. Keyboard navigation does not go
		' through CellClick, so the edit path reads the selected ID itself first.
		If e.KeyData = Keys.Enter Then
			If Me.HasApplyButton Then
				Call ApplyAndClose()
			Else
				Call SetSelectedAddressId()
				Call EditAddress(Me.SelectedAddressId)
			End If
		End If
	End Sub

	Private Sub DataGridViewAddressEntryList_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridViewAddressEntryList.CellClick
		Call SetSelectedAddressId
		Call SetButtons()
	End Sub

	Private Sub DataGridViewAddressEntryList_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridViewAddressEntryList.CellDoubleClick
		If Me.HasApplyButton Then
			Call ApplyAndClose()
		Else
			' This relies on the ID stored by the CellClick that came just before the double
			' click.
			Call EditAddress(Me.SelectedAddressId)
		End If
	End Sub

	Private Sub SetDataGridViewItems(Optional Filter As String = "")
		Dim addresses As List(Of AddressListEntry)
		If String.IsNullOrEmpty(Filter) Then
			' With no filter, a shallow copy is bound, so later Add or RemoveAt calls on the field
			' do not reach the grid until the next rebind.
			addresses = addressEntryListUser.ToList()
		Else
			addresses = addressEntryListUser.FindAll(Function(entry) entry.Filter.Contains(Filter))
		End If

		' The DataSource is cleared first so the grid drops the previous list before the new one
		' is bound.
		DataGridViewAddressEntryList.DataSource = Nothing
		DataGridViewAddressEntryList.DataSource = addresses
		Call SetButtons()
	End Sub

	Private Sub SetAdddressEntrySelection()
		If SelectedAddressId > 0 Then
			' The index in the full list is used as the grid row index. That only lines up because
			' the callers bind the grid unfiltered just before this runs. The bounds check skips
			' the selection when the ID is absent (index -1).
			Dim index As Integer = addressEntryListUser.FindIndex(Function(entry) entry.ID = SelectedAddressId)
			If index >= 0 And index < DataGridViewAddressEntryList.Rows.Count() Then
				DataGridViewAddressEntryList.Rows(index).Selected = True
				DataGridViewAddressEntryList.FirstDisplayedScrollingRowIndex = index
			End If
		ElseIf DataGridViewAddressEntryList.RowCount > 0 Then
			DataGridViewAddressEntryList.Rows(0).Selected = True
		End If
	End Sub

	Private Sub SetButtons()
		Me.ButtonEditAddress.Enabled = DataGridViewAddressEntryList.RowCount > 0 And DataGridViewAddressEntryList.SelectedRows.Count > 0
		Me.ButtonCopyAddress.Enabled = DataGridViewAddressEntryList.RowCount > 0 And DataGridViewAddressEntryList.SelectedRows.Count > 0
		Me.ButtonRemoveAddress.Enabled = DataGridViewAddressEntryList.RowCount > 0 And DataGridViewAddressEntryList.SelectedRows.Count > 0
		' Each action needs at least one row and a selected row. Apply additionally requires the
		' HasApplyButton setting.
		Me.ButtonApplyAddress.Enabled = DataGridViewAddressEntryList.RowCount > 0 And DataGridViewAddressEntryList.SelectedRows.Count > 0 And _hasApplyButton
	End Sub

	Private Sub SetSelectedAddressId()
		If DataGridViewAddressEntryList.SelectedRows.Count > 0 Then
			Me.SelectedAddressId = DataGridViewAddressEntryList.SelectedRows(0).Cells("ID").Value
		Else
			' A result of 0 means "nothing selected", which SetAdddressEntrySelection treats as
			' "select the first row".
			Me.SelectedAddressId = 0
		End If
	End Sub

	Private Sub EditAddress(ByVal AddressId As Integer)
		Dim form As New FormAddress(SimplyShippingIO.GetAddress(AddressId, AppUser))
		If form.ShowDialog = DialogResult.OK Then
			SimplyShippingIO.SetAddress(form.Address, AppUser)
			addressEntryListUser(addressEntryListUser.FindIndex(Function(entry) entry.ID = AddressId)) = SimplyShippingIO.GetAddressListEntry(AddressId, AppUser)
			Call SetDataGridViewItems(TextBoxFullTextSearch.Text.ToLower())
		End If
		form.Dispose()
	End Sub

	Private Sub ApplyAndClose()
		' The ID is captured before closing, so after a DialogResult of OK the caller can read
		' SelectedAddressId.
		Call SetSelectedAddressId
		Me.DialogResult = DialogResult.OK
		Me.Close()
	End Sub
End Class
