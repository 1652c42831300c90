' Lets an administrator or user view and edit application settings, and stores the edits only when
' SaveDataToDatabase is called. SetDataBinding loads the owner address, contact person, data path,
' logo, user settings and default shipping paper layouts into the controls. The button handlers
' edit form-level state: customLogoFilename, defaultShipperAddress and
' defaultShippingPaperLayoutIds. SaveDataToDatabase writes that state back, moving the user data
' folders if the path changed. SetDataBinding must run first, because it builds the combo box list
' and the layout id array that the TextChanged handler and the save step index into. Option
' Compare Text makes string comparisons here case-insensitive, including the data path check
' before folders are moved.
Option Compare Text

Imports TELTATRA.PELSALIA.Base
Imports TELTATRA.PELSALIA.Base.Common
Imports TELTATRA.PELSALIA.OBDALIO.View
Imports TELTATRA.PELSALIA.Base.Client
Imports TELTATRA.PELSALIA.OBDALIO.Data
Imports TELTATRA.PELSALIA.OBDALIO.View.Common.Edit
Imports TELTATRA.PELSALIA.Base.IO
Imports TELTATRA.PELSALIA.App.Security
Imports System.IO

Public Class frmSettings
    Implements IFormNavigation

    ''' <summary>
    ''' Holds the "CustomLogo" configuration value. It is cleared when the file is missing, replaced
    ''' or cleared by the logo buttons, and written back on save, even when empty.
    ''' </summary>
    Private customLogoFilename As String = ApplicationConfiguration.GetAppConfiguration("CustomLogo", False)
    ''' <summary>
    ''' Starts as a new empty address, so the text box and the save step always have an object, even
    ''' when no default shipper is stored.
    ''' </summary>
    Private defaultShipperAddress As Address = EntityObject(Of Address).GetNew
    ''' <summary>
    ''' Position i holds the combo box for TransportMode i, because the loops cast the index
    ''' straight to TransportMode. The order built in SetDataBinding (Road, Rail, Sea, Air) must
    ''' therefore match the enum values.
    ''' </summary>
    Private comboBoxIODefaultShippingPaperLayoutList As List(Of ComboBox)
    ''' <summary>
    ''' Holds one layout id per transport mode, split from the semicolon-separated setting. The
    ''' TextChanged handler updates it, and SaveDataToDatabase joins it back.
    ''' </summary>
    Private defaultShippingPaperLayoutIds As String()

    Private Sub frmSettings_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        SetDataBinding()
    End Sub

    Private Sub SetDataBinding()
        TextBoxOwnerAddress.Text = AppClient.OwnerAdress.FullPostAdress
        ' Only administrators may change the company-wide owner address, contact person, data path
        ' and annual report export.
        ButtonSetOwnerAddress.Enabled = AppUser.IsAdmin()

        TextBoxContactPerson.Text = AppClient.ContactPerson.FullPersonData
        ButtonSetContactPerson.Enabled = AppUser.IsAdmin

        TextIODataPath.Value = PATH_FILES_USER_ROOT
        ButtonSetDataPath.Enabled = AppUser.IsAdmin

        DateTimePickerAnnualReportStart.Enabled = AppUser.IsAdmin()
        ' The default export range covers the last 365 days, up to today at midnight.
        DateTimePickerAnnualReportStart.Value = Today.Subtract(TimeSpan.FromDays(365))

        DateTimePickerAnnualReportEnd.Enabled = AppUser.IsAdmin()
        DateTimePickerAnnualReportEnd.Value = Today

        ButtonExportAnnualReport.Enabled = AppUser.IsAdmin

        If Not String.IsNullOrEmpty(customLogoFilename) Then
            If File.Exists(customLogoFilename) Then
                ' Read through a stream: the file name has Windows separators, which the native image
                ' loader of Mono (libgdiplus) does not open.
                PictureBoxCustomLogo.Image = Image.FromStream(New MemoryStream(File.ReadAllBytes(customLogoFilename)))
            Else
                ' Clearing the name means the next save stores an empty "CustomLogo" value instead
                ' of a path that does not exist.
                customLogoFilename = String.Empty
            End If
        End If

        CheckBoxShowAddPackingListItemSelection.Checked = My.Settings.ShowAddPackingListItemSelection
        ' The checkbox can only be toggled when the selection default setting is zero or greater.
        CheckBoxShowAddPackingListItemSelection.Enabled = My.Settings.AddPackingListItemSelectionDefault >= 0

        CheckBoxPrintArticleNumber.Checked = My.Settings.PrintArticleNumber
        CheckBoxPrintTotalGrossWeight.Checked = My.Settings.PrintTotalGrossWeight
        CheckBoxShowAnnualReportRequest.Checked = My.Settings.ShowAnnualReportRequest

        ' An id of zero or less means no default shipper is stored, so the new empty address is
        ' kept.
        If My.Settings.DefaultShipperAddressId > 0 Then
            defaultShipperAddress = SimplyShippingIO.GetAddress(My.Settings.DefaultShipperAddressId, AppUser)
        End If
        TextBoxDefaultShipper.Text = defaultShipperAddress.FullPostAdress
        comboBoxIODefaultShippingPaperLayoutList = New List(Of ComboBox) From {ComboBoxDefaultShippingPaperLayoutRoad, ComboBoxDefaultShippingPaperLayoutRail, ComboBoxDefaultShippingPaperLayoutSea, ComboBoxDefaultShippingPaperLayoutAir}

        For transportModeIndex As Integer = 0 To 3
            comboBoxIODefaultShippingPaperLayoutList(transportModeIndex).Items.Clear()
            comboBoxIODefaultShippingPaperLayoutList(transportModeIndex).Items.AddRange(ShippingPaperLayout.GetNames(GetShippingPaperLayoutList(CType(transportModeIndex, TransportMode))))
            ' A combo box is enabled only when there is more than one layout to choose from, so a
            ' mode with a single layout stays fixed.
            comboBoxIODefaultShippingPaperLayoutList(transportModeIndex).Enabled = comboBoxIODefaultShippingPaperLayoutList(transportModeIndex).Items.Count > 1
        Next

        ' The setting needs at least four entries, one per mode. For example, "12;0;0;7" selects
        ' layout 12 for road and layout 7 for air, and uses the default layout for rail and sea.
        ' Assigning Text below raises the TextChanged handler, which writes the id of the named
        ' layout back into this array, so the array must exist before that loop.
        defaultShippingPaperLayoutIds = My.Settings.DefaultShippingPaperLayoutId.Split(";"c)
        For transportModeIndex As Integer = 0 To 3
            If CInt(defaultShippingPaperLayoutIds(transportModeIndex)) > 0 Then
                ' A stored id is only applied when the mode has layouts in its list.
                If comboBoxIODefaultShippingPaperLayoutList(transportModeIndex).Items.Count > 0 Then
                    comboBoxIODefaultShippingPaperLayoutList(transportModeIndex).Text = EntityObject(Of ShippingPaperLayout).Get(CInt(defaultShippingPaperLayoutIds(transportModeIndex))).Name.CurrentCulture
                End If
            Else
                comboBoxIODefaultShippingPaperLayoutList(transportModeIndex).Text = ShippingPaperLayout.GetDefault(CType(transportModeIndex, TransportMode)).Name.CurrentCulture
            End If
        Next

        CheckBoxUseExceptedQuantityRule.Checked = My.Settings.UseExceptedQuantityRule
        CheckBoxUseLimitedQuantityRule.Checked = My.Settings.UseLimitedQuantityRule
        CheckBoxUseExemptionQuantityRule.Checked = My.Settings.UseExemptionQuantityRule

        For Each country As Country In Country.GetSupportedCountries
            ' Each supported country adds a block to the support text: the country name in
            ' brackets, the distributor name, its homepage as an https link, its mail as a mailto
            ' link, and a blank line.
            RichTextBoxSupport.AppendText($"[{country.EnglishName}]{ControlChars.Lf}{country.Distributor.FullName}{ControlChars.Lf}https://{country.Distributor.Homepage}{ControlChars.Lf}mailto:{country.Distributor.Mail}{ControlChars.Lf}{ControlChars.Lf}")
        Next

        ' The same index chooses the culture name from GuiLanguages when the settings are saved.
        ComboBoxGuiLanguage.SelectedIndex = My.Settings.GuiLanguage
    End Sub

    ''' <summary>
    ''' Builds the query criteria from the transport mode and two configuration filters. An empty
    ''' filter value is replaced by the marker "NONE", so the query always receives an explicit
    ''' value.
    ''' </summary>
    Private Function GetShippingPaperLayoutList(TransportMode As TransportMode) As IList(Of ShippingPaperLayout)
        Dim criteria As Dictionary(Of String, Object) = New Dictionary(Of String, Object) From {
            {"TransportMode", TransportMode},
            {"CountryFilter", ApplicationConfiguration.GetAppConfiguration("LayoutCountryFilter", False)},
            {"CompanyFilter", ApplicationConfiguration.GetAppConfiguration("LayoutCompanyFilter", False)}}

        If criteria("CountryFilter") = "" Then
            criteria("CountryFilter") = "NONE"
        End If

        If criteria("CompanyFilter") = "" Then
            criteria("CompanyFilter") = "NONE"
        End If

        Return EntityObject(Of ShippingPaperLayout).GetList(criteria)
    End Function

    Private Sub ButtonSetOwnerAddress_Click(sender As Object, e As EventArgs) Handles ButtonSetOwnerAddress.Click
        ' The dialog edits a copy, so cancelling leaves AppClient.OwnerAdress unchanged.
        Dim formAddress As New FormAddress(AppClient.OwnerAdress.Copy())

        If formAddress.ShowDialog() = DialogResult.OK Then
            ' The edited copy takes the original ID, so the replacement keeps the same identity.
            ' It is only written to storage by SaveDataToDatabase.
            formAddress.Address.ID = AppClient.OwnerAdress.ID
            AppClient.OwnerAdress = formAddress.Address

            TextBoxOwnerAddress.Text = AppClient.OwnerAdress.FullPostAdress
        End If

        formAddress.Dispose()
    End Sub

    Private Sub ButtonSetContactPerson_Click(sender As Object, e As EventArgs) Handles ButtonSetContactPerson.Click
        Dim formPerson As New FormPerson(AppClient.ContactPerson.Copy(), True)

        If formPerson.ShowDialog() = DialogResult.OK Then
            ' As with the owner address, the copy takes the original ID and is stored only on
            ' save.
            formPerson.Person.ID = AppClient.ContactPerson.ID
            AppClient.ContactPerson = formPerson.Person

            TextBoxContactPerson.Text = AppClient.ContactPerson.FullPersonData
        End If

        formPerson.Dispose()
    End Sub

    Private Sub ButtonSetDataPath_Click(sender As Object, e As EventArgs) Handles ButtonSetDataPath.Click
        FolderBrowserDialog.SelectedPath = TextIODataPath.Value

        If FolderBrowserDialog.ShowDialog = DialogResult.OK Then
            ' A trailing backslash is added because the code builds paths by joining the root
            ' straight to "users" and file suffixes.
            TextIODataPath.Value = $"{FolderBrowserDialog.SelectedPath}\"
        End If
    End Sub

    ''' <summary>
    ''' Builds one table from the annual report file in each folder under the users directory, then
    ''' exports the rows within the chosen date range to a CSV file.
    ''' </summary>
    Private Sub ButtonExportAnnualReport_Click(sender As Object, e As EventArgs) Handles ButtonExportAnnualReport.Click
        Dim workingTable As DataTable = Nothing

        For Each directoryPath In Directory.GetDirectories($"{PATH_FILES_USER_ROOT}{"users"}")
            Regulations.AnnualReport.FilePath = directoryPath

            If workingTable Is Nothing Then
                workingTable = Regulations.AnnualReport.LoadFromFile
            Else
                Dim newTable As DataTable = Regulations.AnnualReport.LoadFromFile

                If newTable IsNot Nothing AndAlso newTable.Rows.Count > 0 Then
                    ' REPORT_IDs are shifted past the last row already collected, so merged rows
                    ' do not collide. For example, if the last working row has ID 40, new IDs 1, 2
                    ' and 3 become 41, 42 and 43.
                    Dim offset As Integer = If(workingTable.Rows.Count > 0, CInt(workingTable.Rows(workingTable.Rows.Count - 1)("REPORT_ID")), 0)

                    For i As Integer = 0 To newTable.Rows.Count - 1
                        newTable.Rows(i)("REPORT_ID") = CInt(newTable.Rows(i)("REPORT_ID")) + offset
                    Next
                    workingTable.Merge(newTable)
                End If
            End If
        Next

        If Not workingTable Is Nothing AndAlso workingTable.Rows.Count > 0 Then
            ' Dates are parsed with the current culture, and both picker bounds are inclusive.
            Dim reportRows As IEnumerable(Of DataRow) = workingTable.AsEnumerable.Where(Function(row) (Date.Parse(row("REPORT_DATE").ToString) >= DateTimePickerAnnualReportStart.Value) And Date.Parse(row("REPORT_DATE").ToString) <= DateTimePickerAnnualReportEnd.Value)

            ' CopyToDataTable throws on an empty sequence, so an empty result must be caught here
            ' first.
            If Not reportRows.Any Then
                MsgBox(My.Resources.Resources.Information_NoDataFoundToExport, MsgBoxStyle.Information)
                Return
            End If

            workingTable = reportRows.CopyToDataTable
            workingTable.TableName = "AnnualReport"
            SaveFileDialog.Filter = "CSV-Dateien (*.csv)|*.csv"

            If SaveFileDialog.ShowDialog() = DialogResult.OK Then
                ' The wait cursor is shown only while the CSV file is written.
                Cursor = Cursors.WaitCursor
                FileHandler.SaveTableToCsvFile(SaveFileDialog.FileName, workingTable)
                Cursor = Cursors.Default
                MsgBox(My.Resources.Resources.Information_SuccessfullExportOfAnnualReport, MsgBoxStyle.Information)
            End If
        Else
            MsgBox(My.Resources.Resources.Information_NoDataFoundToExport, MsgBoxStyle.Information)

        End If
    End Sub

    Private Sub ButtonSetDefaultShipper_Click(sender As Object, e As EventArgs) Handles ButtonSetDefaultShipper.Click
        Dim frmChoose As New frmAdressList

        ' Choosing a default shipper is blocked under a demo license, and the save step also skips
        ' storing it in that case.
        If License.GetInstance.IsLicenseTypeDemo("") Then
            MsgBox(My.Resources.Resources.Information_OptionNotAvailableInDemoMode, MsgBoxStyle.Information)
        ElseIf frmChoose.ShowDialog() = DialogResult.OK Then
            defaultShipperAddress = SimplyShippingIO.GetAddress(frmChoose.SelectedAddressId, AppUser)
            TextBoxDefaultShipper.Text = defaultShipperAddress.FullPostAdress
        End If

        frmChoose.Dispose()
    End Sub

    Private Sub ComboBoxDefaultShippingPaperLayout_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxDefaultShippingPaperLayoutRail.TextChanged, ComboBoxDefaultShippingPaperLayoutRoad.TextChanged, ComboBoxDefaultShippingPaperLayoutSea.TextChanged, ComboBoxDefaultShippingPaperLayoutAir.TextChanged
        ' Each combo box's Tag holds its transport mode index as text. The layout is looked up by
        ' its displayed name, and its ID is stored at that index.
        defaultShippingPaperLayoutIds(Integer.Parse(sender.Tag)) = ShippingPaperLayout.Get(CType(sender, ComboBox).Text).ID
    End Sub

    ''' <summary>
    ''' Tells the form navigation to go to the selection form next.
    ''' </summary>
    Public Function GetNextFormName() As String Implements IFormNavigation.GetNextFormName
        Return "frmSelection"
    End Function

    Public Sub SaveDataToDatabase() Implements IFormNavigation.SaveDataToDatabase
        ' The owner address and contact person are stored with no user attached, unlike the
        ' default shipper.
        SimplyShippingIO.SetAddress(AppClient.OwnerAdress, Nothing)
        SimplyShippingIO.SetPerson(AppClient.ContactPerson, Nothing)

        ' When the path changed, the files of each user folder are moved to the new root, the old
        ' folders are removed, and the new root is then applied everywhere it is held.
        If TextIODataPath.Value <> PATH_FILES_USER_ROOT Then
            For Each directoryPath In Directory.GetDirectories($"{PATH_FILES_USER_ROOT}{"users"}")
                Dim pathSuffix As String = directoryPath.Replace(PATH_FILES_USER_ROOT, "")

                If Not System.IO.Directory.Exists(TextIODataPath.Value + pathSuffix) Then
                    System.IO.Directory.CreateDirectory(TextIODataPath.Value + pathSuffix)
                End If

                For Each filePath In System.IO.Directory.GetFiles(PATH_FILES_USER_ROOT + pathSuffix)
                    Dim filePathSuffix As String = filePath.Replace(PATH_FILES_USER_ROOT, "")
                    ' Each file is copied with overwrite and then deleted, which acts as a move
                    ' that also replaces files already at the target.
                    System.IO.File.Copy(PATH_FILES_USER_ROOT + filePathSuffix, TextIODataPath.Value + filePathSuffix, True)
                    System.IO.File.Delete(PATH_FILES_USER_ROOT + filePathSuffix)
                Next

                ' Directory.Delete without recursion needs an empty folder, so this step depends
                ' on the user folders holding only files, which the loop above has moved.
                System.IO.Directory.Delete(PATH_FILES_USER_ROOT + pathSuffix)
            Next

            System.IO.Directory.Delete($"{PATH_FILES_USER_ROOT}{"users"}")
            PATH_FILES_USER_ROOT = TextIODataPath.Value
            ' The current user's folder is rebuilt under the new root.
            PATH_FILES_USER = $"{PATH_FILES_USER_ROOT}{"users"}\{AppUser.Login}"
            SimplyShippingIO.UserFolderPath = PATH_FILES_USER_ROOT
            ApplicationConfiguration.SetAppConfiguration("DataPath", PATH_FILES_USER_ROOT, True)
        End If

        ' Always written, so a removed or missing logo stores an empty value.
        ApplicationConfiguration.SetAppConfiguration("CustomLogo", customLogoFilename, True)

        My.Settings.ShowAddPackingListItemSelection = CheckBoxShowAddPackingListItemSelection.Checked
        My.Settings.PrintArticleNumber = CheckBoxPrintArticleNumber.Checked
        My.Settings.PrintTotalGrossWeight = CheckBoxPrintTotalGrossWeight.Checked
        My.Settings.ShowAnnualReportRequest = CheckBoxShowAnnualReportRequest.Checked

        If Not License.GetInstance.IsLicenseTypeDemo("") Then
            ' The shipper is saved under the current user before its ID is read into the setting.
            SimplyShippingIO.SetAddress(defaultShipperAddress, AppUser)
            My.Settings.DefaultShipperAddressId = defaultShipperAddress.ID
        End If

        ' Joining the array restores the semicolon-separated form that SetDataBinding splits.
        My.Settings.DefaultShippingPaperLayoutId = String.Join(";", defaultShippingPaperLayoutIds)

        My.Settings.UseExceptedQuantityRule = CheckBoxUseExceptedQuantityRule.Checked
        My.Settings.UseLimitedQuantityRule = CheckBoxUseLimitedQuantityRule.Checked
        My.Settings.UseExemptionQuantityRule = CheckBoxUseExemptionQuantityRule.Checked

        ' The culture is only switched when the language index changed, and only on the current
        ' thread.
        If ComboBoxGuiLanguage.SelectedIndex <> My.Settings.GuiLanguage Then
            My.Settings.GuiLanguage = ComboBoxGuiLanguage.SelectedIndex
            Dim cultureInfo = Globalization.CultureInfo.CreateSpecificCulture(GuiLanguages(ComboBoxGuiLanguage.SelectedIndex))
            Threading.Thread.CurrentThread.CurrentCulture = cultureInfo
            Threading.Thread.CurrentThread.CurrentUICulture = cultureInfo
        End If

        ' Persists all user settings assigned above.
        My.Settings.Save()
    End Sub

    Private Sub ButtonCustomLogo_Click(sender As Object, e As EventArgs) Handles ButtonCustomLogo.Click
        ' Only JPG files can be chosen as a logo.
        Dim openFileDialog As New OpenFileDialog() With {
            .Filter = "JPG-Dateien (*.jpg)|*.jpg"
        }

        If openFileDialog.ShowDialog() = DialogResult.OK Then
            Cursor = Cursors.WaitCursor

            If openFileDialog.CheckFileExists Then
                ' The chosen file is copied into the images folder as "custom-logo" with its
                ' original extension, overwriting any earlier logo. As in SetDataBinding, the
                ' image is then read through a memory stream.
                customLogoFilename = $"{PATH_FILES_IMAGES}\{"custom-logo"}{New FileInfo(openFileDialog.FileName).Extension}"
                File.Copy(openFileDialog.FileName, customLogoFilename, True)
                PictureBoxCustomLogo.Image = Image.FromStream(New MemoryStream(File.ReadAllBytes(customLogoFilename)))
            End If

            Cursor = DefaultCursor
        End If

        openFileDialog.Dispose()
    End Sub

    Private Sub ButtonRemoveCustomLogo_Click(sender As Object, e As EventArgs) Handles ButtonRemoveCustomLogo.Click
        ' Removing the logo clears only the picture and the stored name; the copied file stays on
        ' disk until the next save and choice.
        If File.Exists(customLogoFilename) Then
            PictureBoxCustomLogo.Image = Nothing
            PictureBoxCustomLogo.Update()
            customLogoFilename = String.Empty
        End If
    End Sub
End Class
