' Shows the stored articles in a searchable grid so the user can pick one, with admin-only create,
' edit and delete. The constructor loads every list entry once into articleEntryListUser, which
' then serves as the working copy. Each search, delete or edit rebinds the grid from that list
' through SetDataGridViewItems, which in turn calls SetButtons. Choosing an article through Enter,
' a double-click or the apply button closes the form with DialogResult.OK, and the caller reads
' SelectedObjectId.
Imports TELTATRA.PELSALIA.Base.Client
Imports TELTATRA.PELSALIA.OBDALIO.View.Common.Edit
Imports TELTATRA.PELSALIA.OBDALIO.View.Interfaces
Imports TELTATRA.PELSALIA.Base.IO
Imports TELTATRA.PELSALIA.OBDALIO.View.Common

Public Class frmArticleList
	Implements IObjectSelection

	''' <summary>
	''' Full, unfiltered set of entries; the grid only ever shows a copy or a filtered subset of it.
	''' </summary>
	Private articleEntryListUser As New List(Of ArticleItemListEntry) 'User Liste
	Private _hasApplyButton As Boolean = True


	''' <summary>
	''' A SelectedArticleId of 0 or less selects the first row instead.
	''' </summary>
	Sub New(Optional ByVal SelectedArticleId As Integer = 0)
		' Dieser Aufruf ist für den Designer erforderlich.
		InitializeComponent()

		' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
		articleEntryListUser = SimplyShippingIO.GetArticleListEntries(Nothing)

		SetDataGridViewItems()
		' Must run after the grid is bound, because it maps the list index onto a grid row.
		SetArticleEntrySelection(SelectedArticleId)
		SetButtons()
	End Sub


	Public Property HasApplyButton As Boolean
		Get
			Return _hasApplyButton
		End Get
		Set(value As Boolean)
			_hasApplyButton = value
			' SetButtons runs only when the apply button's current Enabled state differs from the
			' new value.
			If value <> ButtonApplyArticle.Enabled Then
				SetButtons()
			End If
		End Set
	End Property

	Public ReadOnly Property SelectedObjectId As Integer Implements IObjectSelection.SelectedObjectId
		Get
			' Reads the first cell of the first selected row as the ID and returns 0 when no row
			' is selected.
			Return If(DataGridViewArticleEntryList.SelectedRows.Count <= 0, 0, CInt(DataGridViewArticleEntryList.SelectedRows(0).Cells.Item(0).Value))
		End Get
	End Property

#Region " Control Events"
	Private Sub ButtonNewArticle_Click(sender As Object, e As EventArgs) Handles ButtonNewArticle.Click
		EditArticle()
	End Sub

	Private Sub ButtonEditArticle_Click(sender As Object, e As EventArgs) Handles ButtonEditArticle.Click
		EditArticle(SelectedObjectId)
	End Sub

	Private Sub ButtonRemoveArticle_Click(sender As Object, e As EventArgs) Handles ButtonRemoveArticle.Click
		' The ID must be positive and the user must confirm before anything is removed.
		If SelectedObjectId > 0 AndAlso MsgBox(My.Resources.Request_RemoveItem, MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.Yes Then
			SimplyShippingIO.RemoveArticle(SelectedObjectId, Nothing)
			' The entry is found by ID, not by grid row, because the grid may show a filtered
			' subset.
			articleEntryListUser.RemoveAt(articleEntryListUser.FindIndex(Function(entry As ArticleItemListEntry) entry.ID = SelectedObjectId))
			' Rebinds with the current search text so the active filter is kept.
			SetDataGridViewItems(TextBoxFullTextSearch.Text.ToLower)
		End If
	End Sub

	Private Sub ButtonApplyArticle_Click(sender As Object, e As EventArgs) Handles ButtonApplyArticle.Click
		ApplyAndClose()
	End Sub

	Private Sub TextBoxFullTextSearch_TextChanged(sender As Object, e As EventArgs) Handles TextBoxFullTextSearch.TextChanged
		' The lowercased text is matched against each entry's Filter value with Contains.
		SetDataGridViewItems(TextBoxFullTextSearch.Text.ToLower)
	End Sub

	Private Sub DataGridViewArticleEntryList_ColumnHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DataGridViewArticleEntryList.ColumnHeaderMouseClick
		SetButtons()
	End Sub

	Private Sub DataGridViewArticleEntryList_KeyDown(sender As Object, e As KeyEventArgs) Handles DataGridViewArticleEntryList.KeyDown
		' Enter applies the selection when HasApplyButton is set; otherwise it opens the editor
		' only for admins. The double-click handler below follows the same rule.
		If e.KeyData = Keys.Enter Then
			If HasApplyButton Then
				ApplyAndClose()
			ElseIf AppUser.IsAdmin Then
				EditArticle(SelectedObjectId)
			End If
		End If
	End Sub

	Private Sub DataGridViewArticleEntryList_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridViewArticleEntryList.CellClick
		SetButtons()
	End Sub

	Private Sub DataGridViewArticleEntryList_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridViewArticleEntryList.CellDoubleClick
		If HasApplyButton Then
			ApplyAndClose()
		ElseIf AppUser.IsAdmin Then
			EditArticle(SelectedObjectId)
		End If
	End Sub
#End Region

	''' <summary>
	''' Setzen des DatenSources mit entsprechender Filter
	''' </summary>
	''' <param name="Filter"></param>
	''' <remarks></remarks>
	Private Sub SetDataGridViewItems(Optional ByVal Filter As String = "")
		'-> Passende Liste (User)
		Dim datalist As List(Of ArticleItemListEntry) = If(String.IsNullOrEmpty(Filter), articleEntryListUser.ToList(), articleEntryListUser.FindAll(Function(entry As ArticleItemListEntry) entry.Filter.Contains(Filter)))

		'-> BindingSource ausgeben
		DataGridViewArticleEntryList.DataSource = Nothing
		' Clearing DataSource first forces a full rebind. The filterless branch hands over a
		' ToList copy, so the grid never holds the backing list itself.
		DataGridViewArticleEntryList.DataSource = datalist

		'-> Buttons justieren
		SetButtons()
	End Sub

	''' <summary>
	''' Selek eine Artikels im DataGridView
	''' </summary>
	''' <param name="SelectedArticleId"></param>
	''' <remarks></remarks>
	Private Sub SetArticleEntrySelection(ByVal SelectedArticleId As Integer)
		'-> Artikel suchen
		If SelectedArticleId > 0 Then
			' The index comes from the unfiltered list, so it matches the grid row only while no
			' filter is active, as during construction. Example: ID 42 at list index 3 selects row
			' 3 and scrolls it to the top.
			Dim selectedDGVRowIndex As Integer = articleEntryListUser.FindIndex(Function(entry As ArticleItemListEntry) entry.ID = SelectedArticleId)

			If selectedDGVRowIndex >= 0 And selectedDGVRowIndex < DataGridViewArticleEntryList.Rows.Count Then
				'-> DataGridView Row selektion
				DataGridViewArticleEntryList.Rows(selectedDGVRowIndex).Selected = True
				'-> Sichtbar machen
				DataGridViewArticleEntryList.FirstDisplayedScrollingRowIndex = selectedDGVRowIndex
			End If
		ElseIf DataGridViewArticleEntryList.RowCount > 0 Then
			' With no requested ID, the first row is selected whenever the grid has rows.
			DataGridViewArticleEntryList.Rows(0).Selected = True
		End If
	End Sub

	Private Sub SetButtons()
		ButtonNewArticle.Enabled = AppUser.IsAdmin
		' Edit, remove and apply also need at least one visible row.
		ButtonEditArticle.Enabled = DataGridViewArticleEntryList.RowCount > 0 And AppUser.IsAdmin
		ButtonRemoveArticle.Enabled = DataGridViewArticleEntryList.RowCount > 0 And AppUser.IsAdmin
		ButtonApplyArticle.Enabled = DataGridViewArticleEntryList.RowCount > 0 And _hasApplyButton
	End Sub

	Private Sub EditArticle(Optional ByVal ArticleItemId As Integer = 0)
		'-> Artikel laden / Neuen Artikel initialisieren
		Dim currentArticle As ArticleItem = If(ArticleItemId <= 0, ArticleItem.GetNew, SimplyShippingIO.GetArticle(ArticleItemId, Nothing, False))
		' An existing article opens as a set when it has child articles; a new article takes its
		' type from FormSetArticleItemType.
		Dim SelectedType As FormSetArticleItemType.ArticleItemTypeSelection = If(currentArticle.HasChildArticles, FormSetArticleItemType.ArticleItemTypeSelection.SetChildArticle, FormSetArticleItemType.ArticleItemTypeSelection.SetArticle)

		'-> Wenn Neuen Artikel
		If ArticleItemId <= 0 Then
			Dim dlg As New FormSetArticleItemType
			' Cancelling the type dialog ends the edit before any article is saved.
			If dlg.ShowDialog <> Windows.Forms.DialogResult.OK Then
				dlg.Dispose()
				Exit Sub
			End If

			SelectedType = dlg.ArticleItemType
			dlg.Dispose()
		End If

		'-> Dialog erstellen
		Dim articleItemDialog As Form
		Dim articleSelectionForm As frmArticleList = Nothing
		If SelectedType <> FormSetArticleItemType.ArticleItemTypeSelection.SetArticle Then
			' Set articles receive a nested article list of their own for choosing child articles.
			' It is disposed after the editor closes.
			articleSelectionForm = New frmArticleList
			articleItemDialog = New FormArticleItemSet(currentArticle) With {.CustomArticleSelectionForm = articleSelectionForm}
		Else
			articleItemDialog = New FormArticleItem(currentArticle, False)
		End If

		'-> Dialog Ausgeben
		If articleItemDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
			'-> Daten speichern
			SimplyShippingIO.SetArticle(currentArticle, Nothing)

			'-> Listen updaten
			If ArticleItemId <= 0 Then articleEntryListUser.Add(SimplyShippingIO.GetArticleListEntry(currentArticle.ID, Nothing))
			' Replaces the cached entry with a freshly loaded one. For a new article this
			' overwrites the entry that was just added.
			articleEntryListUser(articleEntryListUser.FindIndex(Function(entry As ArticleItemListEntry) entry.ID = currentArticle.ID)) = SimplyShippingIO.GetArticleListEntry(currentArticle.ID, Nothing)
			SetDataGridViewItems(TextBoxFullTextSearch.Text.ToLower) 'Updating UI
		End If
		'-> Dialog beenden
		articleItemDialog.Dispose()
		If articleSelectionForm IsNot Nothing Then articleSelectionForm.Dispose()
	End Sub

	Private Sub ApplyAndClose()
		' Setting DialogResult before Close lets ShowDialog callers see OK and then read
		' SelectedObjectId.
		DialogResult = Windows.Forms.DialogResult.OK
		Close()
	End Sub


End Class
