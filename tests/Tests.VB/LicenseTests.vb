Imports System.IO
Imports SimplyShipping
Imports TELTATRA.PELSALIA.App.Security
Imports TELTATRA.PELSALIA.Base.Client
Imports TELTATRA.PELSALIA.OBDALIO.View.Models

''' <summary>
''' The licence decisions of SimplyShipping's own code, taken on the licence in force.
''' </summary>
<Collection("SimplyShipping")>
Public Class LicenseTests

    ''' <summary>
    ''' frmMain.CreateShippingPaper decides the INVALID watermark from the licence type and the transport mode;
    ''' no licence type validates without a key, so every paper keeps it (ShippingPaperTests reads it in the PDF).
    ''' </summary>
    <Fact>
    Public Sub EveryLicenceTypeAndModeGetsTheWatermarkWithoutValidKey()
        Start.CoreData()
        PATH_FILES_USER = Start.NewFolder()
        Dim createShippingPaper = GetType(frmMain).GetMethod("CreateShippingPaper", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Dim form As New frmMain
        Try
            For Each licenseType As String In {"DEMO", "LIGHT", "PREMIUM", "ULTIMATE"}
                License.SetLicense(New License With {.LicenseType = licenseType, .ActivationKey = "0000-1111-2222-3333"})
                For Each mode As TransportMode In [Enum].GetValues(GetType(TransportMode))
                    modVariables.ShippingPaperViewModel = New ShippingPaperViewModel(GetNewShippingPaper(mode, False))
                    modVariables.ShippingPaperViewModel.ShippingPaper.HasWatermark = False

                    createShippingPaper.Invoke(form, Nothing)

                    Assert.True(modVariables.ShippingPaperViewModel.ShippingPaper.HasWatermark, $"{licenseType} {mode}")
                Next
            Next
        Finally
            License.SetLicense(Nothing)
            form.Dispose()
            Directory.Delete(PATH_FILES_USER, True)
        End Try
    End Sub

End Class
