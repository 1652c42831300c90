Imports System.IO
Imports TELTATRA.PELSALIA.Base
Imports TELTATRA.PELSALIA.Base.Client
Imports TELTATRA.PELSALIA.Base.Common
Imports TELTATRA.PELSALIA.Base.IO
Imports TELTATRA.PELSALIA.Services.Web
Imports PELSALIA.ControlsLib

''' <summary>
''' Screen for the shipment-specific details. Through IFormNavigation the view switcher saves it
''' with SaveDataToDatabase and then moves on to frmPrintPreview.
''' </summary>
Public Class frmSpecific
    Implements IFormNavigation


    ''' <summary>
    ''' All custom fields used by non convention sevices
    ''' </summary>
    ''' <remarks></remarks>
    Private CustomFields As List(Of CustomField)

    ''' <summary>
    ''' ALl Instructions in writing
    ''' </summary>
    ''' <remarks></remarks>
    Private InstructionInWritingsRoad As List(Of Regulations.InstructionInWritingRoad)

    ''' <summary>
    ''' Load Form data
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub frmSpecific_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Fills InstructionInWritingsRoad in the same order as the combo items;
        ' cmdShowInstructionWriting_Click reads the list by the combo's SelectedIndex.
        SetInstructionsInWritingComboBox()

        '____________________ UNKNOWN SHIPPING DATE  ON ROAD ONLY ___________________________
        'Regulation: Date of finish export/import is only required for 40kg and 1000kg
        'Therefore, Export date could be unknown only for shorter distance and goods up to 1000kg
        CheckBoxHasUnknownShippingDate.Enabled = ShippingPaperViewModel.TransportMode <= 2

        '____________________ HAS ELECTRONIC RECEIVED ORIGINAL  ON PLANE ONLY ___________________________
        If ShippingPaperViewModel.TransportMode = TransportMode.Air Then
            ' Bound with OnPropertyChanged, so the view model changes as soon as the box is
            ' ticked; SaveDataToDatabase does not copy it. For other modes the box is hidden and
            ' the flag is left untouched.
            CheckBoxOriginalElextronicallyReceived.DataBindings.Add(
                    "Checked",
                    ShippingPaperViewModel,
                    "OriginalReceivedElectronically",
                    False,
                    DataSourceUpdateMode.OnPropertyChanged)
        Else
            CheckBoxOriginalElextronicallyReceived.Enabled = False
            CheckBoxOriginalElextronicallyReceived.Visible = False
        End If

        SetShippingPaperLanguage()
        SetVisibilityOfShippingPortControls()
        SetVisbilityOfInstructionInWritingControls()
        SetVisibilityOfPackingCertificateControls()

        '____________________ GET CUSTOM FIELDS  ___________________________
        ' Custom fields are texts which can be customized for every client
        ' Each custom field corresponds with a line on the bill
        Dim ConditionDictionary As New Dictionary(Of String, Object)

        ConditionDictionary.Add("AssignedTableName", "OBDALIO_CLT_SHIPPINGPAPERLAYOUT")
        ConditionDictionary.Add("AssignedTableItemId", ShippingPaperViewModel.ShippingPaper.Layout.ID)
        ConditionDictionary.Add("Deleted", False)

        CustomFields = EntityObject(Of CustomField).GetList()

        CustomFields = EntityObject(Of CustomField).GetList(ConditionDictionary)

        ' Field i is shown in TextDataIOCustomField{i}. Only boxes 0 to 5 exist as direct children
        ' of TableLayoutPanelMain, so a seventh custom field makes Find return an empty array and
        ' the (0) index throw.
        For i = 0 To CustomFields.Count - 1
            With DirectCast(TableLayoutPanelMain.Controls.Find("TextDataIOCustomField" & i.ToString(), False)(0), TextDataIO)
                .Tag = CustomFields(i).ReferenceName
                .LabelText = CustomFields(i).Description.CurrentCulture & ":"
                .MandatoryField = CustomFields(i).IsMandatory
                .Visible = True

                TableLayoutPanelMain.Controls.Find("ButtonSetTemplateTextCustomField" & i.ToString(), False)(0).Visible = True

            End With
        Next
        '____________________ GET Shipping date  ___________________________

        ' Shipping date cannot be smaller than today.
        If ShippingPaperViewModel.ShippingDate = DateTime.MinValue Then
            ' DateTime.MinValue marks an unknown date, as saved in SaveDataToDatabase. It is never
            ' put into the picker, whose MinDate lies far above it. Past dates are replaced by
            ' now.
            DateTimePickerShippingDate.Value = Now
            CheckBoxHasUnknownShippingDate.Checked = True
        Else
            If ShippingPaperViewModel.ShippingDate >= Now Then
                DateTimePickerShippingDate.Value = ShippingPaperViewModel.ShippingDate
            Else
                DateTimePickerShippingDate.Value = Now
            End If
        End If

        '____________________ GET Reference  ___________________________
        TextDataIOReference.ValueText = ShippingPaperViewModel.Reference
        '____________________ GET AdditionalHandlingInformation  ___________________________
        TextDataIOAdditionalHandlingInformation.ValueText = ShippingPaperViewModel.AdditionalHandlingInformation

        ' Only sea papers carry a packing certificate.
        If Not IsNothing(TryCast(ShippingPaperViewModel.ShippingPaper, ShippingPaperSea)) Then
            With DirectCast(ShippingPaperViewModel.ShippingPaper, ShippingPaperSea)

                TextDataIOContainerVehicleIdentification.ValueText = .ShippingPaperPackingCertificate.ContainerVehicleIdentification
                TextDataIOContainerGrossMass.ValueText = .ShippingPaperPackingCertificate.GrossMass
                TextDataIOSealNumbers.ValueText = .ShippingPaperPackingCertificate.SealNumbers
                TextDataIOSignatoryName.ValueText = .ShippingPaperPackingCertificate.SignatoryName
                TextDataIOSignatoryRole.ValueText = .ShippingPaperPackingCertificate.SignatoryRole
                TextDataIOSignatoryCompanyName.ValueText = .ShippingPaperPackingCertificate.SignatoryCompanyName
                TextDataIOPackingPlace.ValueText = .ShippingPaperPackingCertificate.PackingPlace

                Dim newDate As DateTime = DateTime.MinValue


                ' On a failed parse newDate stays MinValue, so the check below treats empty and
                ' unreadable dates alike as unknown.
                DateTime.TryParse(.ShippingPaperPackingCertificate.PackingDate, newDate)

                If Not String.IsNullOrEmpty(.ShippingPaperPackingCertificate.PackingDate) And newDate > DateTime.MinValue Then
                    ' Packing dates are saved with ToShortDateString, so reading them back depends
                    ' on the same culture.
                    If CDate(.ShippingPaperPackingCertificate.PackingDate) >= Now Then
                        DateTimePickerPackingDate.Value = CDate(.ShippingPaperPackingCertificate.PackingDate)
                    Else
                        DateTimePickerPackingDate.Value = Now
                    End If
                Else
                    ' Checking the box disables the picker through its CheckedChanged handler. The
                    ' picker still gets the current date so that unchecking shows a valid value.
                    CheckBoxHasUnknownPackingDate.Checked = True
                    DateTimePickerPackingDate.Value = Now
                End If

            End With
        End If

        ' Runs last because it writes into the port combos and custom field boxes prepared above.
        SetCustomData()
    End Sub

    ''' <summary>
    ''' Setsuital shipping paper language
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetShippingPaperLanguage()

        'We can negotiate with the authorizes to get a lanquage enhancement in the bill
        ComboDataIOShippingPaperLanguage.ListOfElements.AddRange(My.Resources.ShippingPaperLanguages.Split(";"c))

        'By road, bill's languages depends on the CMR convention
        'CMR convention stipulate that all informations on the bill been EN or FR
        If ShippingPaperViewModel.TransportMode <= TransportMode.Rail Then
            ' The same index selects the two-letter code in SaveDataToDatabase, so
            ' ShippingPaperLanguages and ShippingPaperLanguagesTwoLetterCode must list the same
            ' languages in the same order.
            ComboDataIOShippingPaperLanguage.SelectedIndex = 0
        Else
            'All other transport mode have customized language according USA, UK, China  or Germany laws
            'Be carefull, it's currently EN only, but this part of the form would need to be enhanced to avoid
            'Any law inobservance and, therefore, be open for imzsparently several languages on the bill.
            'But in this versio of app, we need an agreement to enhance shipping paper language.
            ComboDataIOShippingPaperLanguage.SelectedIndex = 1
        End If

        ComboDataIOShippingPaperLanguage.Enabled = ShippingPaperViewModel.TransportMode <= TransportMode.Rail

    End Sub

    ''' <summary>
    ''' Get Instructions in writing
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetInstructionsInWritingComboBox()
        InstructionInWritingsRoad = EntityObject(Of Regulations.InstructionInWritingRoad).GetList
        For Each Instruction As Regulations.InstructionInWritingRoad In InstructionInWritingsRoad
            ComboDataIOInstructionWriting.ListOfElements.Add($"{Instruction.Country.EnglishName} ({Instruction.LastModifiedDate.Year})")
        Next
        ' Preselects the ninth entry, so at least nine instructions must be loaded or this throws.
        ComboDataIOInstructionWriting.ValueText = CStr(ComboDataIOInstructionWriting.ListOfElements(8))
    End Sub


    ''' <summary>
    ''' Seaport and airports, depend on the transport mode
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetVisibilityOfShippingPortControls()

        ' Relies on the TransportMode order: road and rail sit below Sea, and every mode above Sea
        ' is handled as air.
        Dim Availability As Boolean = ShippingPaperViewModel.TransportMode >= TransportMode.Sea
        ComboDataIOShippingPortFrom.Visible = Availability
        ComboDataIOShippingPortTo.Visible = Availability

        If Availability Then
            Dim ShippingPort As String()

            If ShippingPaperViewModel.TransportMode = TransportMode.Sea Then
                ComboDataIOShippingPortFrom.LabelText = My.Resources.FormSpecific_LabelText_SeaportFrom & ":"
                ComboDataIOShippingPortTo.LabelText = My.Resources.FormSpecific_LabelText_SeaportTo & ":"
                ShippingPort = Seaport.GetNames.ToArray
            Else
                ComboDataIOShippingPortFrom.LabelText = My.Resources.FormSpecific_LabelText_AirportFrom & ":"
                ComboDataIOShippingPortTo.LabelText = My.Resources.FormSpecific_LabelText_AirportTo & ":"
                ShippingPort = Airport.GetNames.ToArray
            End If

            ComboDataIOShippingPortFrom.ListOfElements.AddRange(ShippingPort)
            ComboDataIOShippingPortTo.ListOfElements.AddRange(ShippingPort)

            ' Rows 4 and 5 of TableLayoutPanelMain hold the port combos; a height of 0 collapses
            ' them.
            TableLayoutPanelMain.RowStyles(4).Height = 28
            TableLayoutPanelMain.RowStyles(5).Height = 28
        Else
            TableLayoutPanelMain.RowStyles(4).Height = 0
            TableLayoutPanelMain.RowStyles(5).Height = 0
        End If
    End Sub

    ''' <summary>
    ''' Show instruction in writing are available only in road with full address (ADR)
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetVisbilityOfInstructionInWritingControls()

        ' we simply check if shipping paper transport mode is road
        Dim Availability As Boolean = ShippingPaperViewModel.TransportMode = TransportMode.Road

        ' if shipping paper transport mode is road, we also check is shipping address has enough informations (street, city, zip...)
        If Availability Then Availability = DirectCast(ShippingPaperViewModel.ShippingPaper, ShippingPaperRoad).IsFullAdr

        LabelTitleInstructionInWriting.Visible = Availability
        TableLayoutPanelInstructionInWriting.Visible = Availability
        TableLayoutPanelLinkToInstructionInWritingOnline.Visible = Availability
        LinkLabelInstructionInWritingOnline.Visible = Availability

        ' if instructionInWitring is not available, we simply hide related controls and reduce the MinimumSize of the form
        ' giving user the possibility to cut the bazard borders 
        If Not Availability Then

            ' The heights of rows 15 to 17 must be read before they are zeroed below, or nothing
            ' is subtracted. Rows of 30, 40 and 25 with a minimum height of 600 give a new minimum
            ' of 505.
            Me.MinimumSize = New Size(MinimumSize.Width, CInt(MinimumSize.Height -
                                     TableLayoutPanelMain.RowStyles(15).Height -
                                     TableLayoutPanelMain.RowStyles(16).Height -
                                     TableLayoutPanelMain.RowStyles(17).Height))

            TableLayoutPanelMain.RowStyles(15).Height = 0
            TableLayoutPanelMain.RowStyles(16).Height = 0
            TableLayoutPanelMain.RowStyles(17).Height = 0


        End If
    End Sub


    ''' <summary>
    ''' Set specific data (stored into OBDALIO_CLT_SHIPPINGPAPER.SPECIFICATTRIBUTES).
    ''' These data are stored for each service every non convention entries
    ''' (as airline, shipping company).
    ''' The data we store are stored split by ";".
    ''' Last position of each service data correpond with cast custom field index
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetCustomData()
        ' A missing attribute list is treated like an empty one and nothing is restored.
        If If(IsNothing(ShippingPaperViewModel.ShippingPaper.SpecificAttributeList), 0, ShippingPaperViewModel.ShippingPaper.SpecificAttributeList.Length) > 0 Then
            Dim FirstCustomFieldIndex As Integer = 0

            ' For sea and plane the first two stored attributes belong to the ports and custom
            ' fields start at index 2. A list of four entries fills TextDataIOCustomField0 and
            ' TextDataIOCustomField1 from entries 2 and 3.
            If ShippingPaperViewModel.TransportMode >= TransportMode.Sea Then
                ' In the case of airbill or packing certificate, 
                ' we want to store the departure port and destination port
                ' These fields have been named ShippingPortTo ShippingPortFrom

                ' When departure and destination seaport or airport are stored into ShippingPortFrom/To GUI  controls, 
                ' place inside the database is reserved to the 2 first attributes. Then the custom fields.
                If ShippingPaperViewModel.ShippingPaper.SpecificAttributeList.Length >= 1 Then _
                    ComboDataIOShippingPortFrom.ValueText = ShippingPaperViewModel.PortOfDeparture

                ' The port values come from the view model; the list length only tells whether a
                ' port was stored.
                If ShippingPaperViewModel.ShippingPaper.SpecificAttributeList.Length >= 2 Then _
                    ComboDataIOShippingPortTo.ValueText = ShippingPaperViewModel.PortOfDestination

                FirstCustomFieldIndex = 2
            End If

            For i = FirstCustomFieldIndex To ShippingPaperViewModel.ShippingPaper.SpecificAttributeList.Length - 1
                ' Only six boxes exist, so at most six attributes may follow the offset. For a
                ' missing name the Controls indexer returns Nothing and the assignment below
                ' fails.
                Dim CustomField = TableLayoutPanelMain.Controls("TextDataIOCustomField" & (i - FirstCustomFieldIndex).ToString())

                If ShippingPaperViewModel.ShippingPaper.SpecificAttributeList.Length > i Then _
                DirectCast(CustomField, TextDataIO).ValueText =
                        ShippingPaperViewModel.ShippingPaper.SpecificAttributeList(i)
            Next
        End If
    End Sub


    ''' <summary>
    ''' Available only for Sea shipping
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetVisibilityOfPackingCertificateControls()
        If ShippingPaperViewModel.TransportMode <> TransportMode.Sea Then
            LabelTitleShippingPaperPackingCertificate.Visible = False
            TextDataIOContainerVehicleIdentification.Visible = False
            TextDataIOContainerGrossMass.Visible = False
            TextDataIOSealNumbers.Visible = False
            TextDataIOPackingPlace.Visible = False
            TextDataIOSignatoryName.Visible = False
            TextDataIOSignatoryRole.Visible = False
            TextDataIOSignatoryCompanyName.Visible = False
            LabelPackingDate.Visible = False
            DateTimePickerPackingDate.Visible = False
            CheckBoxHasUnknownPackingDate.Visible = False

            ' Row 14 holds the packing certificate panel.
            TableLayoutPanelMain.RowStyles(14).Height = 0

        End If
    End Sub

    ''' <summary>
    ''' Shipping date cannot be smaller than today.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub DateTimePickerShippingDate_ValueChanged(sender As Object, e As EventArgs) Handles DateTimePickerShippingDate.ValueChanged
        ' Compares against Today, i.e. midnight, so an earlier time today passes. Resetting to Now
        ' fires this handler again without a second message.
        If DateTimePickerShippingDate.Value < Today Then
            MsgBox(My.Resources.MSG_FRMSPECIFIC_3, MsgBoxStyle.Critical)
            DateTimePickerShippingDate.Value = Now
        End If
    End Sub

    Private Sub CheckBoxHasShippingDate_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxHasUnknownShippingDate.CheckedChanged
        ' While the date is unknown, the picker's value is ignored on save.
        DateTimePickerShippingDate.Enabled = Not CheckBoxHasUnknownShippingDate.Checked
    End Sub

    ''' <summary>
    ''' Show a Pdf Instruction in writing
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmdShowInstructionWriting_Click(sender As Object, e As EventArgs) Handles ButtonShowInstructionWriting.Click
        MsgBox(My.Resources.MSG_FRMSPECIFIC_2, MsgBoxStyle.Information)

        ' The PDF is written to the user files folder only if no file of that name exists;
        ' otherwise the existing file is opened.
        Dim FilePath = $"{PATH_FILES_USER}\{InstructionInWritingsRoad(ComboDataIOInstructionWriting.SelectedIndex).PdfFileName}"

        If File.Exists(FilePath) = False Then
            Using Stream As FileStream = File.Create(FilePath), Source = InstructionInWritingsRoad(ComboDataIOInstructionWriting.SelectedIndex).GetStream()
                Source.CopyTo(Stream)
            End Using
        End If
        Try
            ' Any failure to open the file ends in MSG_PUBLIC_11 instead of an exception.
            Process.Start(FilePath)
        Catch Ex As Exception
            MsgBox(My.Resources.MSG_PUBLIC_11, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Call online version of Instruction in writing
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub LinkLabelInstructionInWritingOnline_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabelInstructionInWritingOnline.LinkClicked
        ' If the host is not reachable, the click does nothing.
        If ConnectionHelper.IsHostAvailable(New Uri(My.Settings.InstructionInWritingOnlineOfficialSite)) Then
            Process.Start(My.Settings.InstructionInWritingOnlineOfficialSite)
        End If
    End Sub

    ''' <summary>
    ''' Return next form name.
    ''' Used by ViewSwitcher (Shell.vb) to load views
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetNextFormName() As String Implements IFormNavigation.GetNextFormName
        Return "frmPrintPreview"
    End Function

    ''' <summary>
    ''' Save specific data
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub SaveDataToDatabase() Implements IFormNavigation.SaveDataToDatabase
        Dim ShippingDate As Date

        ShippingDate = DateTimePickerShippingDate.Value

        ' if no shipping date is available, Shipping date is set to 01.01.01 for SDGM
        ShippingDate = If(CheckBoxHasUnknownShippingDate.Checked, DateTime.MinValue, ShippingDate)

        ShippingPaperViewModel.ShippingDate = ShippingDate

        ' Shipping paper templates (Common language and translated templates) are not the same for road and sea/air
        ' By road, CMR AND ADR standarde (not necessary and mandatory) are re well defined and return only fr or en 
        '   'Translated" template are always the same and can generate bill in FR or EN '
        ' With all other transport mode, our partner offers paper with language cloud following region (China, USA, UK, Germany) 
        '   'Translated" template could not be the same for each language'
        '   In a more complete situation, we would need to have specifique and coherent (with regulation and legislation) templates
        '   for each USA state, UK, France and Germany only
        If (ShippingPaperViewModel.TransportMode = TransportMode.Road Or ShippingPaperViewModel.TransportMode = TransportMode.Rail) And ComboDataIOShippingPaperLanguage.SelectedIndex >= 0 Then
            ' Only road and rail let the user pick the language, so only there is the code set and
            ' the templates reloaded.
            ShippingPaperLayout.CustomTwoLetterLanguageCode =
                My.Resources.ShippingPaperLanguagesTwoLetterCode.Split(";"c)(ComboDataIOShippingPaperLanguage.SelectedIndex)

            ShippingPaperViewModel.ShippingPaper.Layout.SetTemplatesAndPreview()
        End If

        ShippingPaperViewModel.Reference = TextDataIOReference.ValueText
        ShippingPaperViewModel.AdditionalHandlingInformation = TextDataIOAdditionalHandlingInformation.ValueText

        If ShippingPaperViewModel.TransportMode >= TransportMode.Sea Then
            ShippingPaperViewModel.PortOfDeparture = ComboDataIOShippingPortFrom.ValueText
            ShippingPaperViewModel.PortOfDestination = ComboDataIOShippingPortTo.ValueText
            ' For sea and plane, boxes 1 to 4 are saved into these fixed view model properties and
            ' box 0 below, whatever custom field was loaded into them. The custom fields of these
            ' layouts must therefore be defined in this order.
            ShippingPaperViewModel.EmergencyTelephoneNumber = TextDataIOCustomField1.ValueText
            ShippingPaperViewModel.SignatoryName = TextDataIOCustomField2.ValueText
            ShippingPaperViewModel.SignatoryTitle = TextDataIOCustomField3.ValueText
            ShippingPaperViewModel.SignatoryPlace = TextDataIOCustomField4.ValueText
        End If

        If ShippingPaperViewModel.TransportMode = TransportMode.Sea Then
            DirectCast(ShippingPaperViewModel.ShippingPaper, ShippingPaperSea).SignatoryCompanyName = TextDataIOCustomField0.ValueText
        ElseIf ShippingPaperViewModel.TransportMode = TransportMode.Air Then
            ShippingPaperViewModel.AirWaybill = TextDataIOCustomField0.ValueText
        End If

        ' Shipping paper for road and rail store their custom fields in DB by using field SpecificAttributes
        ' Other transport modes store their data through the view model properties above
        If ShippingPaperViewModel.TransportMode <= TransportMode.Rail Then
            Dim SpecificAttributes As New List(Of String)

            ' One entry per loaded custom field, in box order. With no custom fields the column
            ' becomes an empty string.
            If CustomFields.Count > 0 Then
                For i As Integer = 0 To CustomFields.Count - 1
                    SpecificAttributes.Add(DirectCast(TableLayoutPanelMain.Controls($"TextDataIOCustomField{i}"), TextDataIO).ValueText)
                Next
            End If

            ShippingPaperViewModel.ShippingPaper.SpecificAttributes = String.Join(";", SpecificAttributes.ToArray)
        End If

        If Not IsNothing(TryCast(ShippingPaperViewModel.ShippingPaper, ShippingPaperSea)) Then

            With DirectCast(ShippingPaperViewModel.ShippingPaper, ShippingPaperSea)
                .ShippingPaperPackingCertificate.ContainerVehicleIdentification = TextDataIOContainerVehicleIdentification.ValueText
                .ShippingPaperPackingCertificate.GrossMass = TextDataIOContainerGrossMass.ValueText
                .ShippingPaperPackingCertificate.SealNumbers = TextDataIOSealNumbers.ValueText
                .ShippingPaperPackingCertificate.SignatoryName = TextDataIOSignatoryName.ValueText
                .ShippingPaperPackingCertificate.SignatoryRole = TextDataIOSignatoryRole.ValueText
                .ShippingPaperPackingCertificate.SignatoryCompanyName = TextDataIOSignatoryCompanyName.ValueText
                .ShippingPaperPackingCertificate.PackingPlace = TextDataIOPackingPlace.ValueText
                If CheckBoxHasUnknownPackingDate.Checked Then
                    ' At load an empty string is read back as an unknown packing date.
                    .ShippingPaperPackingCertificate.PackingDate = String.Empty
                Else
                    .ShippingPaperPackingCertificate.PackingDate = DateTimePickerPackingDate.Value.ToShortDateString
                End If
            End With
        End If

        ' Persists the whole paper, so every assignment above must come before it.
        SimplyShippingIO.SetShippingPaper(ShippingPaperViewModel.ShippingPaper, AppUser, True)
    End Sub

    Private Sub CheckBoxHasUnknownPackingDate_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxHasUnknownPackingDate.CheckedChanged
        DateTimePickerPackingDate.Enabled = Not CheckBoxHasUnknownPackingDate.Checked
    End Sub

    Private Sub ButtonTextTemplate_Click(sender As Object, e As EventArgs) Handles ButtonSetTextTemplateReference.Click
        Dim TemplateTextId As Integer = ShowTemplateText()
        If TemplateTextId > 0 Then TextDataIOReference.ValueText = SimplyShippingIO.GetTemplateText(TemplateTextId, AppUser).Content
    End Sub

    Private Sub ButtonSetTextTemplateAdditionalHandlingInformation_Click(sender As Object, e As EventArgs) Handles ButtonSetTextTemplateAdditionalHandlingInformation.Click
        Dim TemplateTextId As Integer = ShowTemplateText()
        If TemplateTextId > 0 Then TextDataIOAdditionalHandlingInformation.ValueText = SimplyShippingIO.GetTemplateText(TemplateTextId, AppUser).Content
    End Sub

    ''' <summary>
    ''' One handler serves all six template buttons. The target box is found by turning the button
    ''' name into the box name, e.g. ButtonSetTemplateTextCustomField3 becomes
    ''' TextDataIOCustomField3, so renaming either control breaks the pairing.
    ''' </summary>
    Private Sub ButtonSetTemplateTextCustomField0_Click(sender As Object, e As EventArgs) Handles ButtonSetTemplateTextCustomField0.Click,
        ButtonSetTemplateTextCustomField1.Click, ButtonSetTemplateTextCustomField2.Click, ButtonSetTemplateTextCustomField3.Click, ButtonSetTemplateTextCustomField4.Click,
            ButtonSetTemplateTextCustomField5.Click
        Dim TemplateTextId As Integer = ShowTemplateText()

        If TemplateTextId > 0 Then DirectCast(TableLayoutPanelMain.Controls.Find(DirectCast(sender, Button).Name.Replace("ButtonSetTemplateText", "TextDataIO"), False)(0), TextDataIO).ValueText = SimplyShippingIO.GetTemplateText(TemplateTextId, AppUser).Content


    End Sub

    ''' <summary>
    ''' Returns 0 when the dialog is cancelled; callers only act on ids above 0.
    ''' </summary>
    Private Function ShowTemplateText() As Integer
        Using SelectTemplateTextForm As New frmTemplateTextList

            If SelectTemplateTextForm.ShowDialog = DialogResult.OK Then
                Return SelectTemplateTextForm.SelectedTemplateTextId
            Else
                Return 0
            End If
        End Using
    End Function
End Class
