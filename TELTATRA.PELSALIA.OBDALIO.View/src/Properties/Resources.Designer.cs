namespace TELTATRA.PELSALIA.OBDALIO.View.Properties {
    [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "17.0.0.0")]
    [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
    public class Resources {
        
        private static global::System.Resources.ResourceManager resourceMan;
        
        private static global::System.Globalization.CultureInfo resourceCulture;
        
        [global::System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")]
        internal Resources() {
        }
        
        [global::System.ComponentModel.EditorBrowsableAttribute(global::System.ComponentModel.EditorBrowsableState.Advanced)]
        public static global::System.Resources.ResourceManager ResourceManager {
            get {
                if (object.ReferenceEquals(resourceMan, null)) {
                    global::System.Resources.ResourceManager temp = new global::System.Resources.ResourceManager("TELTATRA.PELSALIA.OBDALIO.View.Properties.Resources", typeof(Resources).Assembly);
                    resourceMan = temp;
                }
                return resourceMan;
            }
        }
        
        [global::System.ComponentModel.EditorBrowsableAttribute(global::System.ComponentModel.EditorBrowsableState.Advanced)]
        public static global::System.Globalization.CultureInfo Culture {
            get {
                return resourceCulture;
            }
            set {
                resourceCulture = value;
            }
        }

        public static System.Drawing.Bitmap address_card_18x18px {
            get {
                object obj = ResourceManager.GetObject("address_card_18x18px", resourceCulture);
                return ((System.Drawing.Bitmap)(obj));
            }
        }
        
        public static System.Drawing.Bitmap ADR {
            get {
                object obj = ResourceManager.GetObject("ADR", resourceCulture);
                return ((System.Drawing.Bitmap)(obj));
            }
        }
        
        public static System.Drawing.Bitmap ADR_Demo {
            get {
                object obj = ResourceManager.GetObject("ADR_Demo", resourceCulture);
                return ((System.Drawing.Bitmap)(obj));
            }
        }
        
        public static System.Drawing.Bitmap ADR_IATA {
            get {
                object obj = ResourceManager.GetObject("ADR_IATA", resourceCulture);
                return ((System.Drawing.Bitmap)(obj));
            }
        }
        
        public static System.Drawing.Bitmap ADR_IMDG {
            get {
                object obj = ResourceManager.GetObject("ADR_IMDG", resourceCulture);
                return ((System.Drawing.Bitmap)(obj));
            }
        }

        public static System.Drawing.Bitmap Back_18x18px {
            get {
                object obj = ResourceManager.GetObject("Back_18x18px", resourceCulture);
                return ((System.Drawing.Bitmap)(obj));
            }
        }
        
        public static System.Drawing.Bitmap BigEye_18x18 {
            get {
                object obj = ResourceManager.GetObject("BigEye_18x18", resourceCulture);
                return ((System.Drawing.Bitmap)(obj));
            }
        }

        public static System.Drawing.Bitmap CartSolid_16x16 {
            get {
                object obj = ResourceManager.GetObject("CartSolid_16x16", resourceCulture);
                return ((System.Drawing.Bitmap)(obj));
            }
        }
        
        public static System.Drawing.Bitmap composite_packaging_32px {
            get {
                object obj = ResourceManager.GetObject("composite_packaging_32px", resourceCulture);
                return ((System.Drawing.Bitmap)(obj));
            }
        }
        
        public static System.Drawing.Bitmap Copy_18x18 {
            get {
                object obj = ResourceManager.GetObject("Copy_18x18", resourceCulture);
                return ((System.Drawing.Bitmap)(obj));
            }
        }

        public static System.Drawing.Bitmap DocumentWithContent_18x18 {
            get {
                object obj = ResourceManager.GetObject("DocumentWithContent_18x18", resourceCulture);
                return ((System.Drawing.Bitmap)(obj));
            }
        }
        
        public static string ErrorMessage_MissingTransportMode {
            get {
                return ResourceManager.GetString("ErrorMessage_MissingTransportMode", resourceCulture);
            }
        }
        
        public static System.Drawing.Bitmap excepted_quantity_packaging_32px {
            get {
                object obj = ResourceManager.GetObject("excepted_quantity_packaging_32px", resourceCulture);
                return ((System.Drawing.Bitmap)(obj));
            }
        }
        
        public static string Expression_BatteryType {
            get {
                return ResourceManager.GetString("Expression_BatteryType", resourceCulture);
            }
        }
        
        public static string Expression_EdgeLengthByEdgeLength {
            get {
                return ResourceManager.GetString("Expression_EdgeLengthByEdgeLength", resourceCulture);
            }
        }
        
        public static string Expression_EmsCode {
            get {
                return ResourceManager.GetString("Expression_EmsCode", resourceCulture);
            }
        }
        
        public static string Expression_HazardNumber {
            get {
                return ResourceManager.GetString("Expression_HazardNumber", resourceCulture);
            }
        }
        
        public static string Expression_HeightByWidth {
            get {
                return ResourceManager.GetString("Expression_HeightByWidth", resourceCulture);
            }
        }
        
        public static string Expression_New {
            get {
                return ResourceManager.GetString("Expression_New", resourceCulture);
            }
        }
        
        public static string Expression_PackingInstruction {
            get {
                return ResourceManager.GetString("Expression_PackingInstruction", resourceCulture);
            }
        }
        
        public static string Expression_ShippingMethod {
            get {
                return ResourceManager.GetString("Expression_ShippingMethod", resourceCulture);
            }
        }
        
        public static string Expression_TransportMode {
            get {
                return ResourceManager.GetString("Expression_TransportMode", resourceCulture);
            }
        }
        
        public static string Expression_TunnelRestrictionCode {
            get {
                return ResourceManager.GetString("Expression_TunnelRestrictionCode", resourceCulture);
            }
        }
        
        public static string Expression_WidthByHeight {
            get {
                return ResourceManager.GetString("Expression_WidthByHeight", resourceCulture);
            }
        }

        public static System.Drawing.Bitmap File_18x18 {
            get {
                object obj = ResourceManager.GetObject("File_18x18", resourceCulture);
                return ((System.Drawing.Bitmap)(obj));
            }
        }
        
        public static System.Drawing.Bitmap Folder_18x18 {
            get {
                object obj = ResourceManager.GetObject("Folder_18x18", resourceCulture);
                return ((System.Drawing.Bitmap)(obj));
            }
        }
        
        public static System.Drawing.Bitmap forbidden {
            get {
                object obj = ResourceManager.GetObject("forbidden", resourceCulture);
                return ((System.Drawing.Bitmap)(obj));
            }
        }
        
        public static System.Drawing.Bitmap free {
            get {
                object obj = ResourceManager.GetObject("free", resourceCulture);
                return ((System.Drawing.Bitmap)(obj));
            }
        }
        
        public static System.Drawing.Bitmap full_adr {
            get {
                object obj = ResourceManager.GetObject("full_adr", resourceCulture);
                return ((System.Drawing.Bitmap)(obj));
            }
        }
        
        public static string HelpText_LimitPerLimitedQuantityPackage {
            get {
                return ResourceManager.GetString("HelpText_LimitPerLimitedQuantityPackage", resourceCulture);
            }
        }
        
        public static string HelpText_LimitPerPackageAirCargoAircraftOnly {
            get {
                return ResourceManager.GetString("HelpText_LimitPerPackageAirCargoAircraftOnly", resourceCulture);
            }
        }
        
        public static string HelpText_LimitPerPackageAirDefault {
            get {
                return ResourceManager.GetString("HelpText_LimitPerPackageAirDefault", resourceCulture);
            }
        }
        
        public static System.Drawing.Bitmap IATA {
            get {
                object obj = ResourceManager.GetObject("IATA", resourceCulture);
                return ((System.Drawing.Bitmap)(obj));
            }
        }
        
        public static System.Drawing.Bitmap IATA_Demo {
            get {
                object obj = ResourceManager.GetObject("IATA_Demo", resourceCulture);
                return ((System.Drawing.Bitmap)(obj));
            }
        }
        
        public static System.Drawing.Bitmap IMDG {
            get {
                object obj = ResourceManager.GetObject("IMDG", resourceCulture);
                return ((System.Drawing.Bitmap)(obj));
            }
        }

        public static System.Drawing.Bitmap IMDG_Demo {
            get {
                object obj = ResourceManager.GetObject("IMDG_Demo", resourceCulture);
                return ((System.Drawing.Bitmap)(obj));
            }
        }
        
        public static System.Drawing.Bitmap Label_EQ {
            get {
                object obj = ResourceManager.GetObject("Label_EQ", resourceCulture);
                return ((System.Drawing.Bitmap)(obj));
            }
        }
        
        public static System.Drawing.Bitmap Label_LQ {
            get {
                object obj = ResourceManager.GetObject("Label_LQ", resourceCulture);
                return ((System.Drawing.Bitmap)(obj));
            }
        }
        
        public static System.Drawing.Bitmap Label_LQY {
            get {
                object obj = ResourceManager.GetObject("Label_LQY", resourceCulture);
                return ((System.Drawing.Bitmap)(obj));
            }
        }
        
        public static System.Drawing.Bitmap Label_NoLabel {
            get {
                object obj = ResourceManager.GetObject("Label_NoLabel", resourceCulture);
                return ((System.Drawing.Bitmap)(obj));
            }
        }
        
        public static System.Drawing.Bitmap limited_quantity_packaging_32px {
            get {
                object obj = ResourceManager.GetObject("limited_quantity_packaging_32px", resourceCulture);
                return ((System.Drawing.Bitmap)(obj));
            }
        }
        
        public static string Mailto_ForgotPassword {
            get {
                return ResourceManager.GetString("Mailto_ForgotPassword", resourceCulture);
            }
        }
        
        public static System.Drawing.Bitmap Menu_18x18px {
            get {
                object obj = ResourceManager.GetObject("Menu_18x18px", resourceCulture);
                return ((System.Drawing.Bitmap)(obj));
            }
        }
        
        public static string Message_DataRowsAdded {
            get {
                return ResourceManager.GetString("Message_DataRowsAdded", resourceCulture);
            }
        }
        
        public static string Message_ForbiddenToTransport {
            get {
                return ResourceManager.GetString("Message_ForbiddenToTransport", resourceCulture);
            }
        }
        
        public static string Message_ImportSimplyShippingDataError {
            get {
                return ResourceManager.GetString("Message_ImportSimplyShippingDataError", resourceCulture);
            }
        }
        
        public static string Message_ImportSimplyShippingDataSuccessful {
            get {
                return ResourceManager.GetString("Message_ImportSimplyShippingDataSuccessful", resourceCulture);
            }
        }
        
        public static string Message_InitializerStateCreateClient {
            get {
                return ResourceManager.GetString("Message_InitializerStateCreateClient", resourceCulture);
            }
        }
        
        public static string Message_InitializerStateInitializeDataConnection {
            get {
                return ResourceManager.GetString("Message_InitializerStateInitializeDataConnection", resourceCulture);
            }
        }
        
        public static string Message_InitializerStateLoadCommonDataFromOlderVersion {
            get {
                return ResourceManager.GetString("Message_InitializerStateLoadCommonDataFromOlderVersion", resourceCulture);
            }
        }
        
        public static string Message_InitializerStateLoadSettings {
            get {
                return ResourceManager.GetString("Message_InitializerStateLoadSettings", resourceCulture);
            }
        }
        
        public static string Message_InitializerStateLoadSettingsFromOlderVersion {
            get {
                return ResourceManager.GetString("Message_InitializerStateLoadSettingsFromOlderVersion", resourceCulture);
            }
        }
        
        public static string Message_InitializerStateLoadUserDataFromOlderVersion {
            get {
                return ResourceManager.GetString("Message_InitializerStateLoadUserDataFromOlderVersion", resourceCulture);
            }
        }
        
        public static string Message_InitializerStateStartMainApplication {
            get {
                return ResourceManager.GetString("Message_InitializerStateStartMainApplication", resourceCulture);
            }
        }
        
        public static string Message_LicenseExpired {
            get {
                return ResourceManager.GetString("Message_LicenseExpired", resourceCulture);
            }
        }
        
        public static string Message_LicenseSuccessfulImported {
            get {
                return ResourceManager.GetString("Message_LicenseSuccessfulImported", resourceCulture);
            }
        }
        
        public static string Message_MandatoryDataMissing {
            get {
                return ResourceManager.GetString("Message_MandatoryDataMissing", resourceCulture);
            }
        }
        
        public static string Message_NewPasswordNotMatching {
            get {
                return ResourceManager.GetString("Message_NewPasswordNotMatching", resourceCulture);
            }
        }
        
        public static string Message_NoDataRowsAdded {
            get {
                return ResourceManager.GetString("Message_NoDataRowsAdded", resourceCulture);
            }
        }
        
        public static string Message_NoItemsExisting {
            get {
                return ResourceManager.GetString("Message_NoItemsExisting", resourceCulture);
            }
        }
        
        public static string Message_NoObjectGiven {
            get {
                return ResourceManager.GetString("Message_NoObjectGiven", resourceCulture);
            }
        }
        
        public static string Message_NotSubjectOfRegulation {
            get {
                return ResourceManager.GetString("Message_NotSubjectOfRegulation", resourceCulture);
            }
        }
        
        public static string Message_ToMuchFilterCriteria {
            get {
                return ResourceManager.GetString("Message_ToMuchFilterCriteria", resourceCulture);
            }
        }
        
        public static string Message_UserDoesNotExist {
            get {
                return ResourceManager.GetString("Message_UserDoesNotExist", resourceCulture);
            }
        }
        
        public static string Message_WrongActivationKey {
            get {
                return ResourceManager.GetString("Message_WrongActivationKey", resourceCulture);
            }
        }
        
        public static string Message_WrongChecksumHash {
            get {
                return ResourceManager.GetString("Message_WrongChecksumHash", resourceCulture);
            }
        }
        
        public static string Message_WrongEmailFormat {
            get {
                return ResourceManager.GetString("Message_WrongEmailFormat", resourceCulture);
            }
        }
        
        public static string Message_WrongPassword {
            get {
                return ResourceManager.GetString("Message_WrongPassword", resourceCulture);
            }
        }
        
        public static string MessageBoxCaption_Error {
            get {
                return ResourceManager.GetString("MessageBoxCaption_Error", resourceCulture);
            }
        }
        
        public static string MessageBoxCaption_ImportData {
            get {
                return ResourceManager.GetString("MessageBoxCaption_ImportData", resourceCulture);
            }
        }
        
        public static string MessageBoxCaption_LicenseError {
            get {
                return ResourceManager.GetString("MessageBoxCaption_LicenseError", resourceCulture);
            }
        }
        
        public static string MessageBoxCaption_Request {
            get {
                return ResourceManager.GetString("MessageBoxCaption_Request", resourceCulture);
            }
        }
        
        public static System.Drawing.Bitmap Minus_18x18 {
            get {
                object obj = ResourceManager.GetObject("Minus_18x18", resourceCulture);
                return ((System.Drawing.Bitmap)(obj));
            }
        }
        
        public static System.Drawing.Bitmap Next_18x18px {
            get {
                object obj = ResourceManager.GetObject("Next_18x18px", resourceCulture);
                return ((System.Drawing.Bitmap)(obj));
            }
        }
        
        public static System.Drawing.Bitmap ok {
            get {
                object obj = ResourceManager.GetObject("ok", resourceCulture);
                return ((System.Drawing.Bitmap)(obj));
            }
        }
        
        public static string OpenDialogFilter_XmlFiles {
            get {
                return ResourceManager.GetString("OpenDialogFilter_XmlFiles", resourceCulture);
            }
        }
        
        public static System.Drawing.Bitmap Pencil_18x18 {
            get {
                object obj = ResourceManager.GetObject("Pencil_18x18", resourceCulture);
                return ((System.Drawing.Bitmap)(obj));
            }
        }
        
        public static System.Drawing.Bitmap Plus_18x18 {
            get {
                object obj = ResourceManager.GetObject("Plus_18x18", resourceCulture);
                return ((System.Drawing.Bitmap)(obj));
            }
        }
        
        public static System.Drawing.Bitmap Printer_18x18 {
            get {
                object obj = ResourceManager.GetObject("Printer_18x18", resourceCulture);
                return ((System.Drawing.Bitmap)(obj));
            }
        }
        
        public static System.Drawing.Bitmap product_18x18px {
            get {
                object obj = ResourceManager.GetObject("product_18x18px", resourceCulture);
                return ((System.Drawing.Bitmap)(obj));
            }
        }
        
        public static string Request_ChangeDangerousGoodClassification {
            get {
                return ResourceManager.GetString("Request_ChangeDangerousGoodClassification", resourceCulture);
            }
        }
        
        public static string Request_ClearPackingListItem {
            get {
                return ResourceManager.GetString("Request_ClearPackingListItem", resourceCulture);
            }
        }
        
        public static string Request_DeleteItem {
            get {
                return ResourceManager.GetString("Request_DeleteItem", resourceCulture);
            }
        }
        
        public static string Request_ImportOlderVersion {
            get {
                return ResourceManager.GetString("Request_ImportOlderVersion", resourceCulture);
            }
        }
        
        public static string Request_LockDocument {
            get {
                return ResourceManager.GetString("Request_LockDocument", resourceCulture);
            }
        }
        
        public static string Request_ProceedWithLongLastingAction {
            get {
                return ResourceManager.GetString("Request_ProceedWithLongLastingAction", resourceCulture);
            }
        }
        
        public static string Request_RemoveDangerousGoodClassification {
            get {
                return ResourceManager.GetString("Request_RemoveDangerousGoodClassification", resourceCulture);
            }
        }
        
        public static string Request_RemovePackingListItem {
            get {
                return ResourceManager.GetString("Request_RemovePackingListItem", resourceCulture);
            }
        }
        
        public static string Request_UnlockDocument {
            get {
                return ResourceManager.GetString("Request_UnlockDocument", resourceCulture);
            }
        }

        public static System.Drawing.Bitmap RID {
            get {
                object obj = ResourceManager.GetObject("RID", resourceCulture);
                return ((System.Drawing.Bitmap)(obj));
            }
        }

        public static System.Drawing.Bitmap RID_Demo {
            get {
                object obj = ResourceManager.GetObject("RID_Demo", resourceCulture);
                return ((System.Drawing.Bitmap)(obj));
            }
        }

        public static System.Drawing.Bitmap single_packaging_32px {
            get {
                object obj = ResourceManager.GetObject("single_packaging_32px", resourceCulture);
                return ((System.Drawing.Bitmap)(obj));
            }
        }
        
        public static string SuccessMessage_LoadTogetherIsPermitted {
            get {
                return ResourceManager.GetString("SuccessMessage_LoadTogetherIsPermitted", resourceCulture);
            }
        }
        
        public static string SuccessMessage_TransportIsAccepted {
            get {
                return ResourceManager.GetString("SuccessMessage_TransportIsAccepted", resourceCulture);
            }
        }
        
        public static string Text_Copy {
            get {
                return ResourceManager.GetString("Text_Copy", resourceCulture);
            }
        }
        
        public static string Text_DescriptionLicenseTypeDemo {
            get {
                return ResourceManager.GetString("Text_DescriptionLicenseTypeDemo", resourceCulture);
            }
        }
        
        public static string Text_DescriptionLicenseTypeLight {
            get {
                return ResourceManager.GetString("Text_DescriptionLicenseTypeLight", resourceCulture);
            }
        }
        
        public static string Text_DescriptionLicenseTypePremium {
            get {
                return ResourceManager.GetString("Text_DescriptionLicenseTypePremium", resourceCulture);
            }
        }
        
        public static string Text_DescriptionLicenseTypeTrial {
            get {
                return ResourceManager.GetString("Text_DescriptionLicenseTypeTrial", resourceCulture);
            }
        }
        
        public static string Text_DescriptionLicenseTypeUltimate {
            get {
                return ResourceManager.GetString("Text_DescriptionLicenseTypeUltimate", resourceCulture);
            }
        }
        
        public static string Text_LicenseIsActive {
            get {
                return ResourceManager.GetString("Text_LicenseIsActive", resourceCulture);
            }
        }
        
        public static string Text_LicensePricePattern {
            get {
                return ResourceManager.GetString("Text_LicensePricePattern", resourceCulture);
            }
        }
        
        public static string Text_NextStep {
            get {
                return ResourceManager.GetString("Text_NextStep", resourceCulture);
            }
        }
        
        public static string Text_NotAvailable {
            get {
                return ResourceManager.GetString("Text_NotAvailable", resourceCulture);
            }
        }
        
        public static string Text_NotNecessary {
            get {
                return ResourceManager.GetString("Text_NotNecessary", resourceCulture);
            }
        }
        
        public static string Text_Of {
            get {
                return ResourceManager.GetString("Text_Of", resourceCulture);
            }
        }
        
        public static string Text_OrderLicense {
            get {
                return ResourceManager.GetString("Text_OrderLicense", resourceCulture);
            }
        }
        
        public static string Text_Per {
            get {
                return ResourceManager.GetString("Text_Per", resourceCulture);
            }
        }
        
        public static string Text_Required {
            get {
                return ResourceManager.GetString("Text_Required", resourceCulture);
            }
        }
        
        public static string Text_StartProgram {
            get {
                return ResourceManager.GetString("Text_StartProgram", resourceCulture);
            }
        }
        
        public static string Text_UnknowStatus {
            get {
                return ResourceManager.GetString("Text_UnknowStatus", resourceCulture);
            }
        }
        
        public static string Text_Without {
            get {
                return ResourceManager.GetString("Text_Without", resourceCulture);
            }
        }
        
        public static string Text_Years {
            get {
                return ResourceManager.GetString("Text_Years", resourceCulture);
            }
        }
        
        public static System.Drawing.Bitmap Tick_18x18 {
            get {
                object obj = ResourceManager.GetObject("Tick_18x18", resourceCulture);
                return ((System.Drawing.Bitmap)(obj));
            }
        }

        public static System.Drawing.Bitmap X_Mark_18x18 {
            get {
                object obj = ResourceManager.GetObject("X_Mark_18x18", resourceCulture);
                return ((System.Drawing.Bitmap)(obj));
            }
        }
    }
}
