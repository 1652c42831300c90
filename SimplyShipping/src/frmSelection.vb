' Builds the start screen that sends the user to shipping-paper creation, dangerous goods lists,
' license activation and a CSV data import. On load it appends regulation names to the single-mode
' buttons, then sets button images, link label texts and colours and enabled states from the
' license type, the current user's admin flag and the license validity. The create and list
' handlers turn the clicked control's Tag into a Client.TransportMode and pass it on, so every
' such control needs a Tag that names a member of that enum. The import handler loads a default
' CSV as the column layout and runs the ImportData dialog. For articles it also fills in the
' dangerous good IDs for each transport mode before importing and saving. Option Compare Text
' makes string comparisons in this file case-insensitive, including the Select Case on the license
' type.
Option Compare Text

Imports TELTATRA.PELSALIA.Base
Imports TELTATRA.PELSALIA.OBDALIO
Imports TELTATRA.PELSALIA.OBDALIO.Data
Imports TELTATRA.PELSALIA.OBDALIO.View.Wizards
Imports TELTATRA.PELSALIA.OBDALIO.View.Common
Imports TELTATRA.PELSALIA.OBDALIO.View.Tools
Imports TELTATRA.PELSALIA.App.Security

''' <summary>
''' Handlers here rely on the Tag of each create, list and activation control, so a control added to
''' a handler must get a matching Tag.
''' </summary>
Public Class frmSelection

    ''' <summary>
    ''' Holds the six create buttons: the four single-mode ones first, then the two multimodal ones.
    ''' </summary>
    Private buttonCreateShippingPaperList As List(Of Button) = New List(Of Button)(
        {ButtonCreateShippingPaperAdr, ButtonCreateShippingPaperRid,
         ButtonCreateShippingPaperImdg, ButtonCreateShippingPaperIata,
         ButtonCreateMultimodalShippingPaperRoadSea, ButtonCreateMultimodalShippingPaperRoadAir})

    ''' <summary>
    ''' Holds one activation link per single-mode regulation; the multimodal buttons have no link of
    ''' their own.
    ''' </summary>
    Private linkLabelCreateShippingPaperList As List(Of LinkLabel) = New List(Of LinkLabel)(
        {LinkLabelActivateAdr, LinkLabelActivateRid,
         LinkLabelActivateImdg, LinkLabelActivateIata})

    ''' <summary>
    ''' Runs once per load; SetRegulationButtonText appends with &amp;=, so calling it a second time
    ''' would add the bracketed names again.
    ''' </summary>
    Private Sub frmSelection_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        'Set the regulation button text
        Call Me.SetRegulationButtonText()

        'SetLicenseType
        Call Me.SetButtonAndLabelStateByLicenseType()

    End Sub

    ''' <summary>
    ''' The index passed to Regulation.Get is fixed per button, so reordering these lines would put
    ''' the wrong regulation name under a button.
    ''' </summary>
    Private Sub SetRegulationButtonText()

        ' Adds a line feed and the bracketed name to the text from the designer; if Get(1)
        ' returned "R", a button labelled "Create" would read "Create", a new line, then "[R]".
        ButtonCreateShippingPaperAdr.Text &= String.Format("{0}[{1}]", vbLf, (Regulations.Regulation.Get(1)))
        ButtonCreateShippingPaperRid.Text &= String.Format("{0}[{1}]", vbLf, (Regulations.Regulation.Get(2)))
        ButtonCreateShippingPaperImdg.Text &= String.Format("{0}[{1}]", vbLf, (Regulations.Regulation.Get(3)))
        ButtonCreateShippingPaperIata.Text &= String.Format("{0}[{1}]", vbLf, (Regulations.Regulation.Get(4)))

    End Sub

    ''' <summary>
    ''' Enum.Parse reads Tag as a late-bound string; a missing Tag or one that names no enum member
    ''' raises an exception here before any paper is set up.
    ''' </summary>
    Private Sub CreateShippingPaper(sender As Object, e As EventArgs) Handles ButtonCreateShippingPaperIata.Click,
                                                                            ButtonCreateShippingPaperImdg.Click,
                                                                            ButtonCreateShippingPaperRid.Click,
                                                                            ButtonCreateShippingPaperAdr.Click

        ' Get the Transportmode by Tag
        Dim selectedTransportMode As Client.TransportMode = CType([Enum].Parse(GetType(Client.TransportMode), sender.Tag), Client.TransportMode)

        'Set and show Shipping paper
        SetupShippingPaper(selectedTransportMode, False)

    End Sub

    ''' <summary>
    ''' Same parsing as the single-mode handler, but passes True so SetupShippingPaper treats the
    ''' parsed mode as multimodal.
    ''' </summary>
    Private Sub CreateMultimodalShippingPaper(sender As Object, e As EventArgs) Handles ButtonCreateMultimodalShippingPaperRoadSea.Click,
                                                                                        ButtonCreateMultimodalShippingPaperRoadAir.Click

        Dim selectedTransportMode As Client.TransportMode = CType([Enum].Parse(GetType(Client.TransportMode), sender.Tag), Client.TransportMode)

        'Set and show Shipping paper
        SetupShippingPaper(selectedTransportMode, True)

    End Sub

    ''' <summary>
    ''' All four links share this handler, and the clicked link's Tag is handed to the wizard as its
    ''' third argument, so each link's Tag picks what gets activated.
    ''' </summary>
    Private Sub ActivateLicense_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabelActivateRid.LinkClicked,
                                                                                                             LinkLabelActivateIata.LinkClicked,
                                                                                                             LinkLabelActivateImdg.LinkClicked,
                                                                                                             LinkLabelActivateAdr.LinkClicked

        ' The With block sets HasSignatoryWorkingTitle after the constructor and before the dialog
        ' opens, so the wizard shows with that flag already off.
        Dim setup As FormSetupWizard = (New FormSetupWizard(SetupMode.ActivateLicense, False,
                                                             DirectCast(sender, LinkLabel).Tag, AppClient) With {.HasSignatoryWorkingTitle = False})

        ' An order mail is built only when the wizard closes with OK, using the license picked
        ' there; any other result leaves nothing to do.
        If setup.ShowDialog() = DialogResult.OK Then
            Call (New App.LicenseOrder(setup.GetSelectedLicense, AppClient)).ShowOrderMail
        End If

    End Sub

    ''' <summary>
    ''' Shared by the four list buttons, and each one's Tag must name the transport mode whose list
    ''' it opens.
    ''' </summary>
    Private Sub ShowDangerousGoodsList_Click(sender As Object, e As EventArgs) Handles ButtonDangerousGoodsListIata.Click, ButtonDangerousGoodsListImdg.Click,
                                                                                    ButtonDangerousGoodsListRid.Click, ButtonDangerousGoodsListAdr.Click
        ' The wait cursor covers building the list form; Show is modeless, so the cursor goes back
        ' to default as soon as the list window opens, not when it closes.
        Me.Cursor = Cursors.WaitCursor
        Dim tm As Client.TransportMode = CType([Enum].Parse(GetType(Client.TransportMode), sender.Tag), Client.TransportMode)
        ' Opens the list read-only: OK and Cancel are hidden and a double-click opens the details
        ' of an item.
        Call (New FormObjectList(Regulations.DangerousGoods.GetType(tm), 0, "", "") With {.ShowOkCancelButtons = False, .ShowItemDetailsOnDoubleClick = True}).Show()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Runs in two stages: the user first picks the import type, then maps columns in ImportData;
    ''' article imports then get their dangerous good IDs filled in before the database import.
    ''' </summary>
    Private Sub ButtonImportCsvData_Click(sender As Object, e As EventArgs)

        Dim setDataImportTypeForm As FormSetDataImportType = New FormSetDataImportType

        ' On Cancel nothing is loaded or written, and only the type dialog is disposed.
        If setDataImportTypeForm.ShowDialog() = DialogResult.OK Then

            ' The three arrays are parallel: entry i of each belongs together, and the order road,
            ' rail, sea, air is used later when lookup results are written.
            Dim dangerousGoodsColumns() As String = {"DG_ID_ROAD", "DG_ID_RAIL",
                                                     "DG_ID_SEA", "DG_ID_AIR"}

            ' These are the lookup fields offered to the user; for a while they replace the four
            ' ID column names one for one.
            Dim dangerousGoodsColumnsImport() As String = {"DG_UN_NUMBER",
                                                           "DG_PROPER_SHIPPING_NAME",
                                                           "DG_CLASSIFICATION_CODE",
                                                           "DG_PACKING_GROUP"}

            ' Property names used as filter keys for the road dangerous goods query, matched by
            ' index to the lookup fields.
            Dim dangerousGoodsColumnsDB() As String = {"UnNumber",
                                                       "ProperShippingNameGerman",
                                                       "ClassificationCode",
                                                       "PackingGroup"}


            ' Load SourceDataTable
            Dim sourceDataTable As DataTable

            ' Address data uses ADRESS_ID as its key; every other type goes through the article
            ' layout with AL_ID.
            If setDataImportTypeForm.ImportDataType = FormSetDataImportType.ImportDataTypeSelection.ShippingPaper Then
                ' The default CSV only supplies the column layout; the result is written to the
                ' user folder, not back over this file.
                sourceDataTable = FileHandler.LoadTableFromCsvFile($"{PATH_FILES_DEFAULT}\ADRESS.CSV", "DataTable")
                sourceDataTable.PrimaryKey = {sourceDataTable.Columns("ADRESS_ID")}
            Else
                ' Read in the base article list as the structrue is the link to the database
                sourceDataTable = FileHandler.LoadTableFromCsvFile($"{PATH_FILES_DEFAULT}\ARTICLE_LIST.CSV", "DataTable")

                'Rename the dg id columns to the import columns
                For i As Integer = 0 To dangerousGoodsColumns.Length - 1
                    ' Renames the ID columns to the lookup names, so the user maps a UN number and
                    ' similar fields instead of internal IDs; DG_ID_SEA becomes
                    ' DG_CLASSIFICATION_CODE, for example. The CSV must contain all four ID
                    ' columns.
                    sourceDataTable.Columns(dangerousGoodsColumns(i)).ColumnName = dangerousGoodsColumnsImport(i)
                Next

                ' Setting the primary key needs unique, non-null AL_ID values in the loaded table,
                ' or the assignment throws.
                sourceDataTable.PrimaryKey = {sourceDataTable.Columns("AL_ID")}
            End If

            ' Import and Check articles
            Dim importForm As ImportData = New ImportData(sourceDataTable)

            ' DirectImport is switched off only for the specific dangerous goods type; the other
            ' types keep the default set by ImportData.
            If setDataImportTypeForm.ImportDataType = FormSetDataImportType.ImportDataTypeSelection.SpecificDangerousGoods Then
                importForm.DirectImport = False
            End If

            ' Nothing is saved unless the user confirms the import dialog.
            If importForm.ShowDialog() = DialogResult.OK Then

                ' Address imports need no dangerous good lookup and go straight to the user CSV.
                If setDataImportTypeForm.ImportDataType = FormSetDataImportType.ImportDataTypeSelection.ShippingPaper Then
                    ' Write data to CSV
                    FileHandler.SaveTableToCsvFile($"{PATH_FILES_USER}\ADRESS.CSV", importForm.TargetDataTable)
                Else

                    'Create columns for the dg ids
                    For i As Integer = 0 To dangerousGoodsColumns.Length - 1
                        ' Adds the four ID columns under their real names to hold the lookup
                        ' results; rows with no match keep these cells empty.
                        importForm.SourceDataTable.Columns.Add(dangerousGoodsColumns(i))
                    Next

                    'For each row in the table, add Dangerous Good IDs
                    For Each row As DataRow In importForm.SourceDataTable.Rows

                        ' Built again for each row, so one row's values never narrow the search
                        ' for the next.
                        Dim filter As Dictionary(Of String, Object) = New Dictionary(Of String, Object)

                        For i As Integer = 0 To dangerousGoodsColumnsImport.Length - 1

                            ' ColumnMapping returns the user's source column for a lookup field,
                            ' and an empty result means the field was not mapped.
                            Dim column As String = importForm.ColumnMapping(dangerousGoodsColumnsImport(i))

                            ' Unmapped fields and empty cells are left out of the filter; a row
                            ' with a UN number of "1234" and an empty packing group gives a filter
                            ' on UnNumber alone.
                            If Not String.IsNullOrEmpty(column) AndAlso Not String.IsNullOrEmpty(row(column)) Then
                                filter.Add(dangerousGoodsColumnsDB(i), row(column))
                            End If

                        Next

                        ' Searches only the road regulation, because the other modes are derived
                        ' from the road entry.
                        Dim result As List(Of Regulations.DangerousGoodRoad) = EntityObject(Of Regulations.DangerousGoodRoad).GetList(filter)

                        ' With several matches only the first is used; with none, all four ID
                        ' cells of the row stay empty.
                        If result.Count > 0 Then

                            ' Fill Road as this has IMO
                            row(dangerousGoodsColumns(0)) = result(0).ID

                            ' Get the other dangerous goods based on the road dg
                            ' Add the dg Ids for road, rid, imdg and iata
                            row(dangerousGoodsColumns(1)) = Regulations.DangerousGoods.GetEquivalent(result(0), Client.TransportMode.Rail).ID
                            ' Index 1 is rail, 2 is sea and 3 is air, matching the order of the ID
                            ' column array; each equivalent must exist, since its ID is read
                            ' straight away.
                            row(dangerousGoodsColumns(2)) = Regulations.DangerousGoods.GetEquivalent(result(0), Client.TransportMode.Sea).ID
                            row(dangerousGoodsColumns(3)) = Regulations.DangerousGoods.GetEquivalent(result(0), Client.TransportMode.Air).ID

                        End If

                    Next


                    ' Rename columns back to original
                    For i As Integer = 0 To dangerousGoodsColumns.Length - 1
                        ' Reverts the renaming done after loading, pairing names by index.
                        sourceDataTable.Columns(dangerousGoodsColumnsImport(i)).ColumnName = dangerousGoodsColumns(i)
                    Next

                    ' Bind the dangerous good ids to the selected column
                    For i As Integer = 0 To dangerousGoodsColumnsImport.Length - 1
                        ' Each mapped lookup field is swapped for an identity mapping of its ID
                        ' column, so the database receives IDs, not raw UN numbers. ID column i is
                        ' only imported if lookup field i was mapped, so DG_ID_AIR depends on
                        ' DG_PACKING_GROUP being mapped.
                        If Not String.IsNullOrEmpty(importForm.ColumnMapping(dangerousGoodsColumnsImport(i))) Then
                            importForm.ColumnMapping.Remove(dangerousGoodsColumnsImport(i))
                            importForm.ColumnMapping.Add(dangerousGoodsColumns(i), dangerousGoodsColumns(i))
                        End If
                    Next


                    ' Import into database
                    importForm.Import()

                    ' Write data to CSV
                    FileHandler.SaveTableToCsvFile($"{PATH_FILES_DEFAULT}\ARTICLE_LIST.CSV", importForm.TargetDataTable)

                End If

            End If

            ' Disposed whether or not the import dialog returned OK.
            importForm.Dispose()

        End If

        setDataImportTypeForm.Dispose()

    End Sub

    ''' <summary>
    ''' Works in three passes, and each later pass overwrites the earlier ones: images and active
    ''' labels by license type, then inactive labels for non-admins, then the invalid or expired
    ''' override.
    ''' </summary>
    Public Sub SetButtonAndLabelStateByLicenseType()

        Dim licenseTypeString As String = License.GetInstance.LicenseType
        ' Read once here; only a value other than zero is acted on further down.
        Dim LicenseIsValid As License.Validation = License.GetInstance.IsValid

        Dim activColor As Color = Color.Green
        Dim inactivColor As Color = Color.Red

        ' A license type that matches no case leaves the designer's images and link texts
        ' unchanged.
        Select Case licenseTypeString.ToUpper
            ' Demo shows demo images on all six buttons and leaves the link texts alone here.
            Case "DEMO"
                ButtonCreateShippingPaperAdr.Image = My.Resources.adr_demo
                ButtonCreateShippingPaperRid.Image = My.Resources.rid_demo
                ButtonCreateShippingPaperImdg.Image = My.Resources.imdg_demo
                ButtonCreateShippingPaperIata.Image = My.Resources.iata_demo
                ButtonCreateMultimodalShippingPaperRoadSea.Image = My.Resources.adr_imdg_demo
                ButtonCreateMultimodalShippingPaperRoadAir.Image = My.Resources.adr_iata_demo

            ' Light unlocks road and rail: full images and green "active" labels, shown with the
            ' license type in the original casing of licenseTypeString.
            Case "LIGHT"
                ButtonCreateShippingPaperAdr.Image = My.Resources.adr
                LinkLabelActivateAdr.Text = $"{My.Resources.FormSelection_LabelText_LicenseIsActive}{vbLf}({licenseTypeString})"
                LinkLabelActivateAdr.ForeColor = activColor
                ButtonCreateShippingPaperRid.Image = My.Resources.rid
                LinkLabelActivateRid.Text = $"{My.Resources.FormSelection_LabelText_LicenseIsActive}{vbLf}({licenseTypeString})"
                LinkLabelActivateRid.ForeColor = activColor
                ButtonCreateShippingPaperImdg.Image = My.Resources.imdg_demo
                ButtonCreateShippingPaperIata.Image = My.Resources.iata_demo
                ButtonCreateMultimodalShippingPaperRoadSea.Image = My.Resources.adr_imdg_demo
                ButtonCreateMultimodalShippingPaperRoadAir.Image = My.Resources.adr_iata_demo

            ' Premium adds sea and the road-sea multimodal button; air and road-air stay demo.
            Case "PREMIUM"
                ButtonCreateShippingPaperAdr.Image = My.Resources.adr
                LinkLabelActivateAdr.Text = $"{My.Resources.FormSelection_LabelText_LicenseIsActive}{vbLf}({licenseTypeString})"
                LinkLabelActivateAdr.ForeColor = activColor
                ButtonCreateShippingPaperRid.Image = My.Resources.rid
                LinkLabelActivateRid.Text = $"{My.Resources.FormSelection_LabelText_LicenseIsActive}{vbLf}({licenseTypeString})"
                LinkLabelActivateRid.ForeColor = activColor
                ButtonCreateShippingPaperImdg.Image = My.Resources.imdg
                LinkLabelActivateImdg.Text = $"{My.Resources.FormSelection_LabelText_LicenseIsActive}{vbLf}({licenseTypeString})"
                LinkLabelActivateImdg.ForeColor = activColor
                ButtonCreateShippingPaperIata.Image = My.Resources.iata_demo
                ButtonCreateMultimodalShippingPaperRoadSea.Image = My.Resources.adr_imdg
                ButtonCreateMultimodalShippingPaperRoadAir.Image = My.Resources.adr_iata_demo

            ' Ultimate sets full images and green active labels for all four modes and both
            ' multimodal buttons.
            Case "ULTIMATE"
                ButtonCreateShippingPaperAdr.Image = My.Resources.adr
                LinkLabelActivateAdr.Text = $"{My.Resources.FormSelection_LabelText_LicenseIsActive}{vbLf}({licenseTypeString})"
                LinkLabelActivateAdr.ForeColor = activColor
                ButtonCreateShippingPaperRid.Image = My.Resources.rid
                LinkLabelActivateRid.Text = $"{My.Resources.FormSelection_LabelText_LicenseIsActive}{vbLf}({licenseTypeString})"
                LinkLabelActivateRid.ForeColor = activColor
                ButtonCreateShippingPaperImdg.Image = My.Resources.imdg
                LinkLabelActivateImdg.Text = $"{My.Resources.FormSelection_LabelText_LicenseIsActive}{vbLf}({licenseTypeString})"
                LinkLabelActivateImdg.ForeColor = activColor
                ButtonCreateShippingPaperIata.Image = My.Resources.iata
                LinkLabelActivateIata.Text = $"{My.Resources.FormSelection_LabelText_LicenseIsActive}{vbLf}({licenseTypeString})"
                LinkLabelActivateIata.ForeColor = activColor
                ButtonCreateMultimodalShippingPaperRoadSea.Image = My.Resources.adr_imdg
                ButtonCreateMultimodalShippingPaperRoadAir.Image = My.Resources.adr_iata

        End Select

        ' Admins keep the designer link text so they can activate; other users see an inactive
        ' text on each mode their license does not cover, with the colour unchanged.
        If Not AppUser.IsAdmin Then

            Select Case licenseTypeString.ToUpper
                Case "DEMO"
                    LinkLabelActivateAdr.Text = $"{My.Resources.FormSelection_LabelText_LicenseIsInactive}{vbLf}({licenseTypeString})"
                    LinkLabelActivateRid.Text = $"{My.Resources.FormSelection_LabelText_LicenseIsInactive}{vbLf}({licenseTypeString})"
                    LinkLabelActivateImdg.Text = $"{My.Resources.FormSelection_LabelText_LicenseIsInactive}{vbLf}({licenseTypeString})"
                    LinkLabelActivateIata.Text = $"{My.Resources.FormSelection_LabelText_LicenseIsInactive}{vbLf}({licenseTypeString})"

                Case "LIGHT"
                    LinkLabelActivateImdg.Text = $"{My.Resources.FormSelection_LabelText_LicenseIsInactive}{vbLf}({licenseTypeString})"
                    LinkLabelActivateIata.Text = $"{My.Resources.FormSelection_LabelText_LicenseIsInactive}{vbLf}({licenseTypeString})"

                Case "PREMIUM"
                    LinkLabelActivateIata.Text = $"{My.Resources.FormSelection_LabelText_LicenseIsInactive}{vbLf}({licenseTypeString})"

            End Select

        End If

        ' Any validation result other than zero overrides the type-based state and disables every
        ' create and list button.
        If LicenseIsValid <> 0 Then

            If AppUser.IsAdmin Then

                ' The link area starts at the first carriage return in the invalid-license text
                ' and runs to its end, so only the text after that point is clickable; for a
                ' 10-character text with a CR at index 4 that is LinkArea(4, 6).
                Dim LinkArea As LinkArea = New LinkArea(My.Resources.FormSelection_LabelText_LicenseIsInvalid.IndexOf(vbCr), My.Resources.FormSelection_LabelText_LicenseIsInvalid.Length - My.Resources.FormSelection_LabelText_LicenseIsInvalid.IndexOf(vbCr))

                LinkLabelActivateAdr.Text = My.Resources.FormSelection_LabelText_LicenseIsInvalid
                LinkLabelActivateAdr.LinkArea = LinkArea
                LinkLabelActivateRid.Text = My.Resources.FormSelection_LabelText_LicenseIsInvalid
                LinkLabelActivateRid.LinkArea = LinkArea
                LinkLabelActivateImdg.Text = My.Resources.FormSelection_LabelText_LicenseIsInvalid
                LinkLabelActivateImdg.LinkArea = LinkArea
                LinkLabelActivateIata.Text = My.Resources.FormSelection_LabelText_LicenseIsInvalid
                LinkLabelActivateIata.LinkArea = LinkArea

            Else
                ' Non-admins get a red expired text with the license type instead of a link they
                ' could act on.
                LinkLabelActivateAdr.Text = $"{My.Resources.FormSelection_LabelText_LicenseIsExpired}{vbLf}({licenseTypeString})"
                LinkLabelActivateAdr.ForeColor = inactivColor
                LinkLabelActivateRid.Text = $"{My.Resources.FormSelection_LabelText_LicenseIsExpired}{vbLf}({licenseTypeString})"
                LinkLabelActivateRid.ForeColor = inactivColor
                LinkLabelActivateImdg.Text = $"{My.Resources.FormSelection_LabelText_LicenseIsExpired}{vbLf}({licenseTypeString})"
                LinkLabelActivateImdg.ForeColor = inactivColor
                LinkLabelActivateIata.Text = $"{My.Resources.FormSelection_LabelText_LicenseIsExpired}{vbLf}({licenseTypeString})"
                LinkLabelActivateIata.ForeColor = inactivColor
            End If

            ' The activation links stay enabled, so a license can still be activated while
            ' creation is blocked.
            ButtonCreateShippingPaperAdr.Enabled = False
            ButtonCreateShippingPaperRid.Enabled = False
            ButtonCreateShippingPaperImdg.Enabled = False
            ButtonCreateShippingPaperIata.Enabled = False
            ButtonCreateMultimodalShippingPaperRoadSea.Enabled = False
            ButtonCreateMultimodalShippingPaperRoadAir.Enabled = False
            ButtonDangerousGoodsListAdr.Enabled = False
            ButtonDangerousGoodsListRid.Enabled = False
            ButtonDangerousGoodsListImdg.Enabled = False
            ButtonDangerousGoodsListIata.Enabled = False

        End If

    End Sub

End Class
