' Shows the shipping paper PDF from ShippingPaperFileName in a viewer, prints it on request, and
' then offers to record the shipment in the annual report. A per-instance flag stops the same
' preview from adding the shipment twice. Closing the form disposes the loaded PDF. For multimodal
' shipments, a button swaps the view model to the road leg of a sea or air paper and moves to the
' layout form.
Imports TELTATRA.PELSALIA.Base.Client
Imports TELTATRA.PELSALIA.Base.IO
Imports PdfiumViewer

Public Class frmPrintPreview : Implements IFormNavigation

    Private Sub frmPrintPreview_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' If the file is missing, the viewer stays empty, so PrintDocument later finds no document
        ' and does nothing.
        If IO.File.Exists(ShippingPaperFileName) Then
            PdfViewer.Document = PdfiumViewer.PdfDocument.Load(ShippingPaperFileName)
        End If

        ButtonEditShippingPaperRoad.Visible = ShippingPaperViewModel.IsMultimodalShipment
    End Sub

    Public Function GetNextFormName() As String Implements IFormNavigation.GetNextFormName
        Return ""
    End Function


    Public Sub SaveDataToDatabase() Implements IFormNavigation.SaveDataToDatabase
    End Sub


    Public Sub PrintDocument()
        Dim doc As IPdfDocument = PdfViewer.Document
        If doc IsNot Nothing AndAlso doc.PageCount > 0 Then
            ' The shipment is added to the annual report once, after the document is printed.
            Dim printDoc = PdfViewer.Document.CreatePrintDocument(PdfViewer.DefaultPrintMode)
            Dim ppd As Windows.Forms.PrintDialog = New Windows.Forms.PrintDialog() With {
                .Document = printDoc
            }
            If ppd.ShowDialog() = DialogResult.OK Then
                ppd.Document.Print()
                AddShippingItemsToAnnualReport()
            End If
        End If
    End Sub

    Private _shipmentAddedToAnnualReport As Boolean

    Private Sub AddShippingItemsToAnnualReport()
        ' The flag is set only when recording is approved, so declining leaves it false and the
        ' question comes back on the next print.
        If _shipmentAddedToAnnualReport Then Return
        If IsAddShippingItemsToAnnualReportRequired() Then
            _shipmentAddedToAnnualReport = True
            TELTATRA.PELSALIA.Base.Regulations.AnnualReport.FilePath = PATH_FILES_USER
            TELTATRA.PELSALIA.Base.Regulations.AnnualReport.AddShipment(ShippingPaperViewModel.ShippingPaper)
        End If
    End Sub

    Private Function IsAddShippingItemsToAnnualReportRequired() As Boolean
        If My.Settings.ShowAnnualReportRequest Then
            ' With the setting on, only a Yes answer approves; with it off, every confirmed print
            ' is recorded.
            Return MsgBox(My.Resources.FormPrintPreview_ReuqestMessage_AddAmountToAnnualReport, MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes
        Else
            Return True
        End If
    End Function

    Private Sub frmPrintPreview_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        PdfViewer.Document?.Dispose()
        PdfViewer.Renderer.Document?.Dispose()
    End Sub

    Private Sub ButtonEditShippingPaperRoad_Click(sender As Object, e As EventArgs) Handles ButtonEditShippingPaperRoad.Click
        ' A new road paper is the fallback when the current paper is neither sea nor air.
        Dim paperRoad As IShippingPaper = ShippingPaperRoad.GetNew()
        If TypeOf ShippingPaperViewModel.ShippingPaper Is ShippingPaperSea Then
            paperRoad = CType(ShippingPaperViewModel.ShippingPaper, ShippingPaperSea).ShippingPaperRoad
        ElseIf TypeOf ShippingPaperViewModel.ShippingPaper Is ShippingPaperAir Then
            paperRoad = CType(ShippingPaperViewModel.ShippingPaper, ShippingPaperAir).ShippingPaperRoad
        End If

        SimplyShippingIO.SetShippingPaper(paperRoad, AppUser, False)
        ShippingPaperViewModel.SetShippingPaper(paperRoad)
        ' The cast requires the MDI parent to be frmMain; any other parent throws here.
        CType(MdiParent, frmMain).SetNavigation(frmMain.NavigationDirection.NextForm, NameOf(frmLayout))
    End Sub
End Class
