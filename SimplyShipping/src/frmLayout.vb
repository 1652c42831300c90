' Edits a shipping paper's header (name, description, layout, shipper, consignee, and the
' multimodal and delivery-sale flags) by binding controls to ShippingPaperViewModel properties
' with OnPropertyChanged updates, so edits go straight into the view model. On load it fills an
' empty shipper from the default address setting, then disables the address controls for one
' layout. The new, copy and open actions replace or reload the view model's paper and persist it
' through SaveDataToDatabase, which navigation also calls before moving on to frmDGItems. Checking
' the multimodal box while article items exist arms a flag that makes the next save reset those
' items first.
Option Compare Text
Imports TELTATRA.PELSALIA.Base.Client
Imports TELTATRA.PELSALIA.Base.Common
Imports TELTATRA.PELSALIA.Base.IO
Imports TELTATRA.PELSALIA.OBDALIO.BL.Modules
Public Class frmLayout
    Implements IFormNavigation
    Private Property consigneeId As Integer = 0
    ''' <summary>
    ''' If AppClient is Nothing, the null-conditional yields Nothing and If falls back to False.
    ''' </summary>
    Private Property IsSwissInstallation As Boolean = If(AppClient?.OwnerAdress.IsSwissAddress, False)

    ''' <summary>
    ''' All bindings are in place before SetDefaultAddress writes the shipper and before
    ''' HideUnusedControls disables controls.
    ''' </summary>
    Private Sub frmLayout_Load(sender As Object, e As EventArgs) Handles Me.Load
        textIOShippingPaperName.DataBindings.Add("Value", ShippingPaperViewModel, "Name", False, DataSourceUpdateMode.OnPropertyChanged)
        textIOShippingPaperName.DataBindings.Add("Enabled", ShippingPaperViewModel, "Editeable", False, DataSourceUpdateMode.OnPropertyChanged)
        textBoxShippingPaperDescription.DataBindings.Add("Text", ShippingPaperViewModel, "Description", False, DataSourceUpdateMode.OnPropertyChanged)
        textBoxShippingPaperDescription.DataBindings.Add("Enabled", ShippingPaperViewModel, "Editeable", False, DataSourceUpdateMode.OnPropertyChanged)
        CheckBoxIsMultimodalShipment.DataBindings.Add("Enabled", ShippingPaperViewModel, "HasMultimodalShipment", False, DataSourceUpdateMode.OnPropertyChanged)
        CheckBoxIsMultimodalShipment.DataBindings.Add("Checked", ShippingPaperViewModel, "IsMultimodalShipment", False, DataSourceUpdateMode.OnPropertyChanged)
        TextBoxShipper.DataBindings.Add("Text", ShippingPaperViewModel, "Shipper", False, DataSourceUpdateMode.OnPropertyChanged)
        TextBoxConsignee.DataBindings.Add("Text", ShippingPaperViewModel, "Consignee", False, DataSourceUpdateMode.OnPropertyChanged)
        ' ReadOnly tracks the same DeliverySale property as the checkbox below, and
        ' CheckBoxDeliverySale_CheckedChanged also sets ReadOnly and Enabled.
        TextBoxConsignee.DataBindings.Add("ReadOnly", ShippingPaperViewModel, "DeliverySale", False, DataSourceUpdateMode.OnPropertyChanged)
        CheckBoxDeliverySale.DataBindings.Add("Visible", ShippingPaperViewModel, "HasDeliverySale", False, DataSourceUpdateMode.OnPropertyChanged)
        CheckBoxDeliverySale.DataBindings.Add("Checked", ShippingPaperViewModel, "DeliverySale", False, DataSourceUpdateMode.OnPropertyChanged)

        SetDefaultAddress()

        'layout combobox
        comboBoxShippingPaperLayout.DataBindings.Add("DataSource", ShippingPaperViewModel, "ShippingPaperLayouts", False, DataSourceUpdateMode.OnPropertyChanged)
        ' DataSource is bound before SelectedIndex so that the index refers to the list that is
        ' already loaded.
        comboBoxShippingPaperLayout.DataBindings.Add("SelectedIndex", ShippingPaperViewModel, "ShippingPaperLayoutIndex", False, DataSourceUpdateMode.OnPropertyChanged)
        comboBoxShippingPaperLayout.DataBindings.Add("Enabled", ShippingPaperViewModel, "Editeable", False, DataSourceUpdateMode.OnPropertyChanged)
        textBoxShippingPaperLayoutDescription.DataBindings.Add("Text", ShippingPaperViewModel, "LayoutDescription", False, DataSourceUpdateMode.OnPropertyChanged)

        'preview
        PictureBoxShippingPaperPreview.DataBindings.Add("Image", ShippingPaperViewModel, "Preview", False, DataSourceUpdateMode.OnPropertyChanged)

        HideUnusedControls()

    End Sub

    Private Sub SetDefaultAddress()
        Dim AddressId As Integer = 0
        ' A missing or non-numeric setting leaves AddressId at 0, so the lookup below is skipped.
        Integer.TryParse(My.Settings.DefaultShipperAddressId, AddressId)
        ' An existing shipper is never overwritten. For example, with Shipper empty and the
        ' setting "15", address 15's FullPostAdress becomes the shipper.
        If String.IsNullOrEmpty(ShippingPaperViewModel.Shipper) And AddressId > 0 Then
            ShippingPaperViewModel.Shipper = SimplyShippingIO.GetAddress(AddressId, AppUser).FullPostAdress
        End If
    End Sub

    Private Sub HideUnusedControls()
        ' Only layout ID 12 disables these controls; every other layout keeps them as the bindings
        ' leave them.
        If ShippingPaperViewModel.ShippingPaper.Layout.ID = 12 Then
            cmdBlankShipper.Enabled = False
            cmdAdressBookShipper.Enabled = False
            TextBoxShipper.Enabled = False
            cmdBlankConsignee.Enabled = False
            cmdAdressBookConsignee.Enabled = False
            TextBoxConsignee.Enabled = False
            CheckBoxDeliverySale.Enabled = False
        End If
    End Sub

    Private Sub frmLayout_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        SetLastShippingPaper()
    End Sub

    Private Sub cmdNewShippingPaper_Click(sender As Object, e As EventArgs) Handles cmdNew.Click

        ' The new paper uses the current transport mode, and the view model switches to it so all
        ' bound controls follow.
        ShippingPaperViewModel.SetShippingPaper(GetNewShippingPaper(ShippingPaperViewModel.TransportMode, False))

        ' Lets the bound controls repaint with the new paper before the modal message box blocks
        ' the UI thread.
        Application.DoEvents()
        'message
        MsgBox(String.Format(My.Resources.FormLayout_Message_NewShippingPaperDone, ShippingPaperViewModel.ShippingPaper.Layout.Name.CurrentCulture), MsgBoxStyle.Information)

        ' The new paper is persisted at once rather than waiting for navigation or closing.
        SaveDataToDatabase()
        textIOShippingPaperName.Focus()

    End Sub

    Private Sub cmdCopyShippingPaper_Click(sender As Object, e As EventArgs) Handles cmdCopyShippingPaper.Click

        'create copied shipping paper
        Dim copiedShippingPaper As IShippingPaper
        ' Answering Yes takes Copy and answering No takes FlatCopy; either way, the result
        ' replaces the current paper.
        If MsgBox(My.Resources.FormLayout_Request_CopyShippingPaperDeepOrFlat, MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            copiedShippingPaper = ShippingPaperViewModel.ShippingPaper.Copy
        Else
            copiedShippingPaper = ShippingPaperViewModel.ShippingPaper.FlatCopy()
        End If

        ShippingPaperViewModel.SetShippingPaper(copiedShippingPaper)

        ' The message reads the layout name from the combobox text, which shows the copied paper's
        ' layout once the binding has refreshed.
        MsgBox(String.Format(My.Resources.FormLayout_Message_CopyShippingPaperDone, comboBoxShippingPaperLayout.Text), MsgBoxStyle.Information)

        SaveDataToDatabase()
        textIOShippingPaperName.Focus()

    End Sub

    Private Sub cmdOpenShippingPaper_Click(sender As Object, e As EventArgs) Handles cmdOpen.Click

        Dim openFrmShippingPaperList As New frmShippingPaperList
        ' Pending edits are saved before the list opens. After OK, the paper that is current at
        ' that point is saved again.
        SaveDataToDatabase()

        If openFrmShippingPaperList.ShowDialog() = DialogResult.OK Then
            SaveDataToDatabase()
            textIOShippingPaperName.Focus()
        End If
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here.
        openFrmShippingPaperList.Dispose()

    End Sub
    Public Function GetNextFormName() As String Implements IFormNavigation.GetNextFormName
        Return "frmDGItems"
    End Function
    ''' <summary>
    ''' Called by navigation as well as by the new, copy and open actions.
    ''' </summary>
    Public Sub SaveDataToDatabase() Implements IFormNavigation.SaveDataToDatabase

        'is multimodal shipment with existing items
        If IsMultimodalShipmentWithExistingItems Then
            'reset article items
            For Each item In ShippingPaperViewModel.ShippingPaper.ArticleItems
                ' Each article item's equivalent dangerous good for the current transport mode is
                ' set to 0 before the paper is written.
                item.SetEquivalentDangerousGood(ShippingPaperViewModel.TransportMode, 0)
            Next
            ' Clearing the flag means the reset runs once per arming, not on every later save.
            IsMultimodalShipmentWithExistingItems = False
        End If

        SimplyShippingIO.SetShippingPaper(ShippingPaperViewModel.ShippingPaper, AppUser, True)

    End Sub

    Private Sub CmdBlankShipper_Click(sender As Object, e As EventArgs) Handles cmdBlankShipper.Click
        ShippingPaperViewModel.Shipper = String.Empty
    End Sub

    Private Sub CmdBlankConsignee_Click(sender As Object, e As EventArgs) Handles cmdBlankConsignee.Click
        ShippingPaperViewModel.Consignee = String.Empty
    End Sub

    Private Sub CmdAdressBook_Click(sender As Object, e As EventArgs) Handles cmdAdressBookShipper.Click, cmdAdressBookConsignee.Click
        Dim form As New frmAdressList
        If form.ShowDialog() = DialogResult.OK Then
            ' sender is late-bound here. Under Option Compare Text, the control names are matched
            ' case-insensitively.
            Select Case sender.Name
                Case cmdAdressBookShipper.Name
                    ShippingPaperViewModel.Shipper = SimplyShippingIO.GetAddress(form.SelectedAddressId, AppUser).FullPostAdress
                Case cmdAdressBookConsignee.Name
                    ShippingPaperViewModel.Consignee = SimplyShippingIO.GetAddress(form.SelectedAddressId, AppUser).FullPostAdress
            End Select
        End If
        form.Dispose()
    End Sub

    Private Sub CheckBoxDeliverySale_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxDeliverySale.CheckedChanged
        ' While delivery sale is checked, the consignee can't be typed, blanked or picked from the
        ' address book.
        cmdBlankConsignee.Enabled = Not CheckBoxDeliverySale.Checked
        cmdAdressBookConsignee.Enabled = Not CheckBoxDeliverySale.Checked
        TextBoxConsignee.Enabled = Not CheckBoxDeliverySale.Checked
        TextBoxConsignee.ReadOnly = CheckBoxDeliverySale.Checked
    End Sub

    Private Property IsMultimodalShipmentWithExistingItems As Boolean = False

    Private Sub CheckBoxIsMultimodalShipment_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxIsMultimodalShipment.CheckedChanged
        ' The flag is set only when the box is checked and items exist. For example, checked with
        ' 3 items gives True, checked with 0 items gives False, and unchecking always gives False.
        IsMultimodalShipmentWithExistingItems = CheckBoxIsMultimodalShipment.Checked And ShippingPaperViewModel.ShippingPaper.ArticleItems.Count > 0
    End Sub

    Private Sub LinkLabelCountryNames_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabelCountryNames.LinkClicked
        Dim frmCountryList As New frmCountryList
        ' Shown modeless and not disposed here, so each click opens another instance.
        frmCountryList.Show()
    End Sub
End Class
