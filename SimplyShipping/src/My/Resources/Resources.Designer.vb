Option Strict On
Option Explicit On

Imports System

Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "17.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Friend Module Resources
        
        Private resourceMan As Global.System.Resources.ResourceManager
        
        Private resourceCulture As Global.System.Globalization.CultureInfo
        
        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("SimplyShipping.Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property address_card_18x18px() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("address_card_18x18px", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property admin_tools() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("admin_tools", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property adr() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("adr", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property adr_demo() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("adr_demo", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property adr_iata() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("adr_iata", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property adr_iata_demo() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("adr_iata_demo", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property adr_imdg() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("adr_imdg", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property adr_imdg_demo() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("adr_imdg_demo", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property adr_transport() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("adr_transport", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Back_18x18px() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Back_18x18px", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property calculator() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("calculator", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Copy_18x18() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Copy_18x18", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property download() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("download", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Error: Update failed..
        '''</summary>
        Friend ReadOnly Property Error_UpdateFailed() As String
            Get
                Return ResourceManager.GetString("Error_UpdateFailed", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Error: The current user has No-Write permission on the remote server. For this reason updates can not be installed. Please login with a different user..
        '''</summary>
        Friend ReadOnly Property Error_UserHasNoWritePermission() As String
            Get
                Return ResourceManager.GetString("Error_UserHasNoWritePermission", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Error: The current user has No-Write permission on the remote server. For this reason updates can not be installed. Please login with a different user.
        '''The update will now be cancelled!.
        '''</summary>
        Friend ReadOnly Property Error_UserHasNoWritePermission_UpdateCanNotStart() As String
            Get
                Return ResourceManager.GetString("Error_UserHasNoWritePermission_UpdateCanNotStart", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to The weblink is not valid or the server is currently not reachable. Please check your internet connection and try it again..
        '''</summary>
        Friend ReadOnly Property Error_WeblinkInvalidOrMachineOffline() As String
            Get
                Return ResourceManager.GetString("Error_WeblinkInvalidOrMachineOffline", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property File_18x18() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("File_18x18", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Folder_18x18() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Folder_18x18", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property forbidden() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("forbidden", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Do you really want to remove this address?.
        '''</summary>
        Friend ReadOnly Property FormAddressList_RequestMessage_RemoveAddress() As String
            Get
                Return ResourceManager.GetString("FormAddressList_RequestMessage_RemoveAddress", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to It is forbidden to transport “Allowed Quantity Unstowed” and “Allowed Quantity on Passenger Aircraft” with the same UN-number in one shipping pape..
        '''</summary>
        Friend ReadOnly Property FormDangerousGoodItems_ErrorMessage_ForbiddenToTransport() As String
            Get
                Return ResourceManager.GetString("FormDangerousGoodItems_ErrorMessage_ForbiddenToTransport", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to &apos;{0}&apos; ({1}) is currently using Simply Shipping..
        '''</summary>
        Friend ReadOnly Property FormEditUser_LabelUserOfUsers_Text() As String
            Get
                Return ResourceManager.GetString("FormEditUser_LabelUserOfUsers_Text", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Shipping Paper has been copied..
        '''</summary>
        Friend ReadOnly Property FormLayout_Message_CopyShippingPaperDone() As String
            Get
                Return ResourceManager.GetString("FormLayout_Message_CopyShippingPaperDone", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to New Shipping Paper has been generated ({0})..
        '''</summary>
        Friend ReadOnly Property FormLayout_Message_NewShippingPaperDone() As String
            Get
                Return ResourceManager.GetString("FormLayout_Message_NewShippingPaperDone", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to This Shipping Paper (revision: {0}) shall be based on the latest revision ({1})? 
        '''Click Yes to create a deep copy on the latest revision. 
        '''Click No to create a flat copy of this shipping paper revision. (Attention: the flat copy does not contains the latest shipping paper data).
        '''</summary>
        Friend ReadOnly Property FormLayout_Request_CopyShippingPaperDeepOrFlat() As String
            Get
                Return ResourceManager.GetString("FormLayout_Request_CopyShippingPaperDeepOrFlat", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Dear {0},
        '''this is your new password: 
        '''--&gt; {1}.
        '''Best regards!.
        '''</summary>
        Friend ReadOnly Property FormLogin_EmailBody_SendNewPassword() As String
            Get
                Return ResourceManager.GetString("FormLogin_EmailBody_SendNewPassword", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to New password for Simply Shipping..
        '''</summary>
        Friend ReadOnly Property FormLogin_EmailSubject_SendNewPassword() As String
            Get
                Return ResourceManager.GetString("FormLogin_EmailSubject_SendNewPassword", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to &apos;Login&apos; or &apos;Password&apos; is wrong..
        '''</summary>
        Friend ReadOnly Property FormLogin_ErrorMessage_LoginOrPasswordWrong() As String
            Get
                Return ResourceManager.GetString("FormLogin_ErrorMessage_LoginOrPasswordWrong", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Main menu.
        '''</summary>
        Friend ReadOnly Property FormMain_ButtonBack_Text() As String
            Get
                Return ResourceManager.GetString("FormMain_ButtonBack_Text", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Print preview.
        '''</summary>
        Friend ReadOnly Property FormMain_ButtonNext_Text_Print() As String
            Get
                Return ResourceManager.GetString("FormMain_ButtonNext_Text_Print", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Save and Next.
        '''</summary>
        Friend ReadOnly Property FormMain_ButtonNext_Text_SaveAndNext() As String
            Get
                Return ResourceManager.GetString("FormMain_ButtonNext_Text_SaveAndNext", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to An error occurred: Can not show the help file. Please refer on the SimplyShipping Tutorial located in the root directory and contact the IT departement..
        '''</summary>
        Friend ReadOnly Property FormMain_ErrorMessage_CanNotShowHelpFile() As String
            Get
                Return ResourceManager.GetString("FormMain_ErrorMessage_CanNotShowHelpFile", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to An error occurred: Can not start Quick Support. Please contact the IT departement..
        '''</summary>
        Friend ReadOnly Property FormMain_ErrorMessage_CanNotStartQuickSupport() As String
            Get
                Return ResourceManager.GetString("FormMain_ErrorMessage_CanNotStartQuickSupport", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Should this Shipping Paper be added to the annual report?.
        '''</summary>
        Friend ReadOnly Property FormPrintPreview_ReuqestMessage_AddAmountToAnnualReport() As String
            Get
                Return ResourceManager.GetString("FormPrintPreview_ReuqestMessage_AddAmountToAnnualReport", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to A valid IATA Training is required to create an IATA Dangerous Goods Form. Please feed in the valid credentials in the menu &apos;address/company settings&apos;. Alternatively you can print a draft copy of the document (Watermark: Draft). Do you want to print a draft copy of the document?.
        '''</summary>
        Friend ReadOnly Property FormPrintPreview_WarningMessage_IataTrainingRequired() As String
            Get
                Return ResourceManager.GetString("FormPrintPreview_WarningMessage_IataTrainingRequired", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to License is active..
        '''</summary>
        Friend ReadOnly Property FormSelection_LabelText_LicenseIsActive() As String
            Get
                Return ResourceManager.GetString("FormSelection_LabelText_LicenseIsActive", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to License is expired. Demo mode is active..
        '''</summary>
        Friend ReadOnly Property FormSelection_LabelText_LicenseIsExpired() As String
            Get
                Return ResourceManager.GetString("FormSelection_LabelText_LicenseIsExpired", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to License is inactive. Demo mode is active..
        '''</summary>
        Friend ReadOnly Property FormSelection_LabelText_LicenseIsInactive() As String
            Get
                Return ResourceManager.GetString("FormSelection_LabelText_LicenseIsInactive", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to License can not be read. Demo mode is active..
        '''</summary>
        Friend ReadOnly Property FormSelection_LabelText_LicenseIsInvalid() As String
            Get
                Return ResourceManager.GetString("FormSelection_LabelText_LicenseIsInvalid", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to An error occured. The last worksheet cannot be deleted..
        '''</summary>
        Friend ReadOnly Property FormShippingPaperList_ErrorMessage_RemoveShippingPaperNotPossible() As String
            Get
                Return ResourceManager.GetString("FormShippingPaperList_ErrorMessage_RemoveShippingPaperNotPossible", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Are you sure you want to delete this shipping paper?.
        '''</summary>
        Friend ReadOnly Property FormShippingPaperList_RequestMessage_RemoveShippingPaper() As String
            Get
                Return ResourceManager.GetString("FormShippingPaperList_RequestMessage_RemoveShippingPaper", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Airport of departure : .
        '''</summary>
        Friend ReadOnly Property FormSpecific_LabelText_AirportFrom() As String
            Get
                Return ResourceManager.GetString("FormSpecific_LabelText_AirportFrom", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Airport of destination:  .
        '''</summary>
        Friend ReadOnly Property FormSpecific_LabelText_AirportTo() As String
            Get
                Return ResourceManager.GetString("FormSpecific_LabelText_AirportTo", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Seaport of departure:  .
        '''</summary>
        Friend ReadOnly Property FormSpecific_LabelText_SeaportFrom() As String
            Get
                Return ResourceManager.GetString("FormSpecific_LabelText_SeaportFrom", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Seaport of destination: .
        '''</summary>
        Friend ReadOnly Property FormSpecific_LabelText_SeaportTo() As String
            Get
                Return ResourceManager.GetString("FormSpecific_LabelText_SeaportTo", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Do you really want to remove this template?.
        '''</summary>
        Friend ReadOnly Property FormTemplateTextList_RequestMessage_RemoveTemplateText() As String
            Get
                Return ResourceManager.GetString("FormTemplateTextList_RequestMessage_RemoveTemplateText", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to An error occured. The last user with superuser permissions cannot be deleted..
        '''</summary>
        Friend ReadOnly Property FormUserList_ErrorMessage_RemoveUserNotPossible() As String
            Get
                Return ResourceManager.GetString("FormUserList_ErrorMessage_RemoveUserNotPossible", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Are you sure you want to delete this user?.
        '''</summary>
        Friend ReadOnly Property FormUserList_RequestMessage_RemoveUser() As String
            Get
                Return ResourceManager.GetString("FormUserList_RequestMessage_RemoveUser", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property home() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("home", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property iata() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("iata", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property iata_demo() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("iata_demo", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property imdg() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("imdg", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property imdg_demo() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("imdg_demo", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property import_16x16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("import_16x16", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to An error occured: This feature is not available..
        '''</summary>
        Friend ReadOnly Property Information_FeatureNotAvailable() As String
            Get
                Return ResourceManager.GetString("Information_FeatureNotAvailable", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to No data found:  
        '''For this annual report no dangerous goods exported via air or sea. 
        '''Do you still want to export a List of Dangerous Goods for this year?.
        '''</summary>
        Friend ReadOnly Property Information_NoDataFoundToExport() As String
            Get
                Return ResourceManager.GetString("Information_NoDataFoundToExport", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to No update available..
        '''</summary>
        Friend ReadOnly Property Information_NoUpdateAvailable() As String
            Get
                Return ResourceManager.GetString("Information_NoUpdateAvailable", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to An error occurred: This option is not available in demo mode..
        '''</summary>
        Friend ReadOnly Property Information_OptionNotAvailableInDemoMode() As String
            Get
                Return ResourceManager.GetString("Information_OptionNotAvailableInDemoMode", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to List of Dangerous Goods successfully exported..
        '''</summary>
        Friend ReadOnly Property Information_SuccessfullExportOfAnnualReport() As String
            Get
                Return ResourceManager.GetString("Information_SuccessfullExportOfAnnualReport", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Update cancelled..
        '''</summary>
        Friend ReadOnly Property Information_UpdateCancelled() As String
            Get
                Return ResourceManager.GetString("Information_UpdateCancelled", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property key_required() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("key_required", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property login() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("login", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property menu_18x18px() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("menu_18x18px", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Application data is loading.
        '''Please wait a moment..
        '''</summary>
        Friend ReadOnly Property Message_AppDataLoading() As String
            Get
                Return ResourceManager.GetString("Message_AppDataLoading", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Repair is in progress. Please wait a moment..
        '''</summary>
        Friend ReadOnly Property Message_RepairModeInProgress() As String
            Get
                Return ResourceManager.GetString("Message_RepairModeInProgress", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to The confirmation mail was successfully sent to the specified target mail address. Please check your inbox and the spam folder..
        '''</summary>
        Friend ReadOnly Property Message_SendMailSuccess() As String
            Get
                Return ResourceManager.GetString("Message_SendMailSuccess", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Update is in progress. Please wait a moment..
        '''</summary>
        Friend ReadOnly Property Message_UpdateInProgress() As String
            Get
                Return ResourceManager.GetString("Message_UpdateInProgress", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Minus_18x18() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Minus_18x18", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die A problem occured during clearing of the transport document. .ähnelt.
        '''</summary>
        Friend ReadOnly Property MSG_FRMADRESS_1() As String
            Get
                Return ResourceManager.GetString("MSG_FRMADRESS_1", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die A problem occured during clearing of . ähnelt.
        '''</summary>
        Friend ReadOnly Property MSG_FRMDGITEMS_2() As String
            Get
                Return ResourceManager.GetString("MSG_FRMDGITEMS_2", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die The DG item cannot be deleted.. ähnelt.
        '''</summary>
        Friend ReadOnly Property MSG_FRMDGITEMS_4() As String
            Get
                Return ResourceManager.GetString("MSG_FRMDGITEMS_4", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die Do you really wish to remove this . ähnelt.
        '''</summary>
        Friend ReadOnly Property MSG_FRMDGITEMS_5() As String
            Get
                Return ResourceManager.GetString("MSG_FRMDGITEMS_5", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die Quantity of Quick Check list exceeded. ähnelt.
        '''</summary>
        Friend ReadOnly Property MSG_FRMDGITEMS_6() As String
            Get
                Return ResourceManager.GetString("MSG_FRMDGITEMS_6", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die Quantity of Packing List exceeded. ähnelt.
        '''</summary>
        Friend ReadOnly Property MSG_FRMDGITEMS_7() As String
            Get
                Return ResourceManager.GetString("MSG_FRMDGITEMS_7", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die Do you really wish to delete the user? ähnelt.
        '''</summary>
        Friend ReadOnly Property MSG_FRMEDITUSER_1() As String
            Get
                Return ResourceManager.GetString("MSG_FRMEDITUSER_1", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die Password and password confirmation do not match! ähnelt.
        '''</summary>
        Friend ReadOnly Property MSG_FRMEDITUSER_2() As String
            Get
                Return ResourceManager.GetString("MSG_FRMEDITUSER_2", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die A problem occured during storing of the user.  ähnelt.
        '''</summary>
        Friend ReadOnly Property MSG_FRMEDITUSER_3() As String
            Get
                Return ResourceManager.GetString("MSG_FRMEDITUSER_3", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die The user is in use. ähnelt.
        '''</summary>
        Friend ReadOnly Property MSG_FRMEDITUSER_4() As String
            Get
                Return ResourceManager.GetString("MSG_FRMEDITUSER_4", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die Please select a shipping paper from the list at the left side for printing or saving. ähnelt.
        '''</summary>
        Friend ReadOnly Property MSG_FRMMAIN_10() As String
            Get
                Return ResourceManager.GetString("MSG_FRMMAIN_10", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die The shipping paper cannot be deleted. ähnelt.
        '''</summary>
        Friend ReadOnly Property MSG_FRMMAIN_8() As String
            Get
                Return ResourceManager.GetString("MSG_FRMMAIN_8", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die A problem occured during export of dangerous goods list: .
        '''
        '''Please contact the admin.. ähnelt.
        '''</summary>
        Friend ReadOnly Property MSG_FRMMAIN_9() As String
            Get
                Return ResourceManager.GetString("MSG_FRMMAIN_9", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die Can not load user list. ähnelt.
        '''</summary>
        Friend ReadOnly Property MSG_FRMSELECTION_2() As String
            Get
                Return ResourceManager.GetString("MSG_FRMSELECTION_2", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die Airport of departure:. ähnelt.
        '''</summary>
        Friend ReadOnly Property MSG_FRMSPECIFIC_1() As String
            Get
                Return ResourceManager.GetString("MSG_FRMSPECIFIC_1", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die Airport of destination:. ähnelt.
        '''</summary>
        Friend ReadOnly Property MSG_FRMSPECIFIC_2() As String
            Get
                Return ResourceManager.GetString("MSG_FRMSPECIFIC_2", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die Seaport of departure ähnelt.
        '''</summary>
        Friend ReadOnly Property MSG_FRMSPECIFIC_3() As String
            Get
                Return ResourceManager.GetString("MSG_FRMSPECIFIC_3", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die Loading of user list failed. ähnelt.
        '''</summary>
        Friend ReadOnly Property MSG_FRMWELCOME_1() As String
            Get
                Return ResourceManager.GetString("MSG_FRMWELCOME_1", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die Please enter Login and Password! ähnelt.
        '''</summary>
        Friend ReadOnly Property MSG_FRMWELCOME_2() As String
            Get
                Return ResourceManager.GetString("MSG_FRMWELCOME_2", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die Login or Password is wrong! ähnelt.
        '''</summary>
        Friend ReadOnly Property MSG_FRMWELCOME_4() As String
            Get
                Return ResourceManager.GetString("MSG_FRMWELCOME_4", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die You have entered a wrong password more than three times in a row. Therefore your user has been blocked. Please ask your administrator! ähnelt.
        '''</summary>
        Friend ReadOnly Property MSG_FRMWELCOME_5() As String
            Get
                Return ResourceManager.GetString("MSG_FRMWELCOME_5", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die Print preview. ähnelt.
        '''</summary>
        Friend ReadOnly Property MSG_PUBLIC_1() As String
            Get
                Return ResourceManager.GetString("MSG_PUBLIC_1", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die Descartes. ähnelt.
        '''</summary>
        Friend ReadOnly Property MSG_PUBLIC_11() As String
            Get
                Return ResourceManager.GetString("MSG_PUBLIC_11", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die Customs-IDs. ähnelt.
        '''</summary>
        Friend ReadOnly Property MSG_PUBLIC_12() As String
            Get
                Return ResourceManager.GetString("MSG_PUBLIC_12", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Sucht eine lokalisierte Zeichenfolge, die Save and Next. ähnelt.
        '''</summary>
        Friend ReadOnly Property MSG_PUBLIC_13() As String
            Get
                Return ResourceManager.GetString("MSG_PUBLIC_13", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Next_18x18px() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Next_18x18px", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property pdf_document() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("pdf_document", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Pencil_18x18() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Pencil_18x18", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Plus_18x18() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Plus_18x18", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Printer_18x18() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Printer_18x18", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property product_18x18px() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("product_18x18px", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Update available.
        '''Do you want to download and install this update?.
        '''</summary>
        Friend ReadOnly Property Request_DownloadAvailableUpdate() As String
            Get
                Return ResourceManager.GetString("Request_DownloadAvailableUpdate", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to An important revision is available.
        '''Do you want to download and install this update?.
        '''</summary>
        Friend ReadOnly Property Request_DownloadRevisionUpdate() As String
            Get
                Return ResourceManager.GetString("Request_DownloadRevisionUpdate", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Are you sure you want to delete this item?.
        '''</summary>
        Friend ReadOnly Property Request_RemoveItem() As String
            Get
                Return ResourceManager.GetString("Request_RemoveItem", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property rid() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("rid", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property rid_demo() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("rid_demo", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to ***IS376Group:CS|Cesky Cestina;DA|Dansk;DE|Deutsch;EL|Ελληνικά;EN|English;ES|Español;ET|Eesti Keel;FI|Suomi;FR|Français;GA|Gaeilge;HU|Magyar;IT|Italiano;LT|Lietuvių kalba;LV|Latviešu valoda;NL|Nederlands;NO|Norsk;PL|Polski;PT|Português;SK|Slovenčina;SL|Slovenščina;SV|Svenska;.
        '''</summary>
        Friend ReadOnly Property ShippingPaperLanguages() As String
            Get
                Return ResourceManager.GetString("ShippingPaperLanguages", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to cs;da;de;el;en;es;et;fi;fr;ga;hu;it;lt;lv;nl;no;pl;pt;sk;sl;sv;.
        '''</summary>
        Friend ReadOnly Property ShippingPaperLanguagesTwoLetterCode() As String
            Get
                Return ResourceManager.GetString("ShippingPaperLanguagesTwoLetterCode", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property text_18x18px() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("text_18x18px", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to License.
        '''</summary>
        Friend ReadOnly Property Text_License() As String
            Get
                Return ResourceManager.GetString("Text_License", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to SimplyShipping.
        '''</summary>
        Friend ReadOnly Property Text_ShippingPaperName() As String
            Get
                Return ResourceManager.GetString("Text_ShippingPaperName", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Tick_18x18() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Tick_18x18", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property user_18x18px() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("user_18x18px", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property warning() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("warning", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property X_Mark_18x18() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("X_Mark_18x18", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
