' Loads a shipping paper from an XML or PDF file into the application's shipping-paper storage and
' view model. ShippingPaper picks the importer by file extension and, for PDFs, asks whether to
' apply the limited-quantities rule. It reports any failure in a message box. It fills name, date,
' description and reference before loading the positions.
Imports TELTATRA.PELSALIA.Base.IO
Imports TELTATRA.PELSALIA.Base.Regulations

Public Class Import

    Public Const FILEEXTENSION_XML_DOCUMENT As String = ".xml"

    Public Const FILEEXTENSION_PDF_DOCUMENT As String = ".pdf"


    ''' <summary>
    ''' Returns True after a successful import. On an exception, or when no paper results, it shows
    ''' an error and Exit Function returns the default False.
    ''' </summary>
    Public Shared Function ShippingPaper(FileName As String) As Boolean

        Dim dg As TELTATRA.PELSALIA.Base.Client.IShippingPaper = Nothing

        Try

            'Check File Type
            If FileName.EndsWith(FILEEXTENSION_XML_DOCUMENT, StringComparison.CurrentCultureIgnoreCase) Then

                dg = ShippingPaperIO.Import(FileName)

            ElseIf FileName.EndsWith(FILEEXTENSION_PDF_DOCUMENT, StringComparison.CurrentCultureIgnoreCase) Then

                ' PDFs are always imported for road transport; a Yes answer becomes the last
                ' argument.
                dg = ShippingPaperIO.ImportFromPdf(FileName, TELTATRA.PELSALIA.Base.Client.TransportMode.Road, MessageBox.Show("Möchten Sie die Regel für begrenzte Mengen anwenden?", "Regelanwendung", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes)

            End If

        Catch ex As Exception
            MessageBox.Show(String.Format(My.Resources.MSG_FRMSELECTION_2, FileName), "Import fehlgeschlagen", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Function
        End Try

        ' Also covers files with any other extension, since neither branch runs and dg stays
        ' Nothing.
        If dg Is Nothing Then
            MessageBox.Show(String.Format(My.Resources.MSG_FRMSELECTION_2, FileName), "Import fehlgeschlagen", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Function
        End If

        SimplyShippingIO.SetShippingPaper(dg, AppUser, False)
        ShippingPaperViewModel.ShippingDate = CDate(dg.ShippingDate)
        ' Only the text after the last backslash is used, so a path such as C:\in\a.pdf
        ' contributes just a.pdf in brackets.
        ShippingPaperViewModel.Name = String.Format("{0}-{1} {2} [{3}]",
                                         [Enum].GetName(GetType(RegulationType), dg.Layout.TransportMode), My.Resources.Text_ShippingPaperName,
                                         ShippingPaperViewModel.ShippingDate, FileName.Remove(0, FileName.LastIndexOf("\") + 1))
        ShippingPaperViewModel.Description = String.Format("Import {0}", DateTime.Now.ToShortDateString)
        ShippingPaperViewModel.Reference = dg.Reference

        'Load Position data
        ShippingPaperViewModel.SetShippingPaper(dg)

        ' dg is known to be non-Nothing here, so this always yields True.
        Return dg IsNot Nothing

    End Function


End Class
