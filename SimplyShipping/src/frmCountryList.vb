''' <summary>
''' Shows the country list in a grid, narrows it by English name as the user types, and copies the
''' chosen country's English name to the clipboard before closing. The full list is loaded once in
''' the constructor and kept in countryList. Each filter pass starts from that list, so clearing the
''' search box brings back every row. The button, Enter in the grid, and a double-click all run the
''' same copy-and-close step.
''' </summary>
Public Class frmCountryList
    Private countryList As New List(Of TELTATRA.PELSALIA.Base.Client.Country)

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        countryList = TELTATRA.PELSALIA.Base.Client.Country.GetList
        SetDataGridViewItems()
    End Sub

#Region "Handlers for ButtonCopyToClipboard"

    Private Sub ButtonCopyToClipboard_Click(sender As Object, e As EventArgs) Handles ButtonCopyToClipboard.Click
        CopyToClipboardAndClose()
    End Sub

#End Region

#Region "Handlers for TextBoxFullTextSearch"

    Private Sub TextBoxFullTextSearch_TextChanged(sender As Object, e As EventArgs) Handles TextBoxFullTextSearch.TextChanged
        SetDataGridViewItems(TextBoxFullTextSearch.Text.ToLower)
    End Sub

#End Region

#Region "Handlers for DataGridViewCountryList"

    Private Sub DataGridViewCountryList_KeyDown(sender As Object, e As KeyEventArgs) Handles DataGridViewCountryList.KeyDown
        ' KeyData includes modifier keys, so Shift+Enter or Ctrl+Enter does not trigger the copy.
        If e.KeyData = Keys.Enter Then
            CopyToClipboardAndClose()
        End If
    End Sub

    Private Sub DataGridViewCountryList_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewCountryList.CellDoubleClick
        CopyToClipboardAndClose()
    End Sub

#End Region

#Region "Private methods"

    ''' <summary>
    ''' Matching is a case-insensitive substring test on EnglishName, so "ger" matches both
    ''' "Germany" and "Algeria".
    ''' </summary>
    Private Sub SetDataGridViewItems(Optional ByVal Filter As String = "")
        Dim filteredCountries As List(Of TELTATRA.PELSALIA.Base.Client.Country)

        If String.IsNullOrEmpty(Filter) Then
            filteredCountries = countryList
        Else
            filteredCountries = countryList.FindAll(Function(entry As TELTATRA.PELSALIA.Base.Client.Country)
                                                        Return entry.EnglishName.ToLower.Contains(Filter.ToLower)
                                                    End Function)
        End If

        ' Clearing DataSource first makes the grid rebind even when the same list object is
        ' assigned again, as in the unfiltered case.
        DataGridViewCountryList.DataSource = Nothing
        DataGridViewCountryList.DataSource = filteredCountries
    End Sub

    Private Sub CopyToClipboardAndClose()
        ' Only the first selected row is used. With no selection, nothing is copied and the form
        ' stays open.
        If DataGridViewCountryList.SelectedRows IsNot Nothing AndAlso DataGridViewCountryList.SelectedRows.Count > 0 Then
            Clipboard.SetText(CStr(DataGridViewCountryList.SelectedRows(0).Cells("EnglishName").Value))
            Me.Close()
        End If
    End Sub

#End Region

End Class
