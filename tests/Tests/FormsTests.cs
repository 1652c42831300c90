/*
 * Smoke and layout tests for the Windows Forms of two assemblies, run against the core database
 * that the static constructor loads. Forms() collects every concrete Form type of the assemblies
 * of FormLicense and FormWelcome and pairs each with a factory. Forms that need arguments get
 * their factory from the Constructed table; every other form is built by its first public
 * constructor with each parameter left missing. EveryFormIsCreatedShownAndDisposed runs all of
 * these factories while a timer cancels modal dialogs and a handler records thread exceptions. The
 * other tests open one form, set controls found by name, then check the model, the settings or the
 * layout. Tests that change shared settings or configuration put the old values back in finally
 * blocks.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Threading;
using System.Windows.Forms;
using TELTATRA.PELSALIA.Base;
using TELTATRA.PELSALIA.Base.App;
using TELTATRA.PELSALIA.Base.Client;
using TELTATRA.PELSALIA.Base.Models;
using TELTATRA.PELSALIA.Base.Regulations;
using TELTATRA.PELSALIA.OBDALIO.Data;
using TELTATRA.PELSALIA.OBDALIO.GUI;
using TELTATRA.PELSALIA.OBDALIO.View.Common;
using TELTATRA.PELSALIA.OBDALIO.View.Common.Edit;
using TELTATRA.PELSALIA.OBDALIO.View.Common.View;
using TELTATRA.PELSALIA.OBDALIO.View.Tools;
using TELTATRA.PELSALIA.OBDALIO.View.Wizards;
using TELTATRA.PELSALIA.OBDALIOControllerFactory;
using TELTATRA.PELSALIA.Services;
using TELTATRA.PELSALIA.Services.Config;
using Xunit;

namespace Tests
{
    /// <summary>
    /// Every form of the View (006) and GUI (002) assemblies, created as its callers create it, on
    /// the core database and with the client data kept in memory (as SimplyShipping runs them).
    /// </summary>
    [Collection("AppConfiguration")]
    public class FormsTests
    {
        /// <summary>
        /// A static constructor runs before the first instance or static member is used, so the
        /// core data is loaded before any helper below reads CoreDataContext or the regulation
        /// tables.
        /// </summary>
        static FormsTests()
        {
            Start.CoreData();
        }

        /// <summary>
        /// Returns the first road dangerous good whose UnNumber is "1203". First throws
        /// InvalidOperationException when the core data has no such entry, and then every factory
        /// that calls this fails.
        /// </summary>
        private static DangerousGoodRoad GasolineRoad()
        {
            return CoreDataContext.GetInstance().DangerousGoodsRoad.First(dangerousGood => dangerousGood.UnNumber == "1203");
        }

        /// <summary>
        /// Builds a new article item packed under UN code "4G" and carrying the good from
        /// GasolineRoad, attached with an empty second argument. The package type name is taken
        /// from the PackageCode entry of the same code, so the type and the code agree. Each call
        /// returns a separate item, so forms built from it share no state.
        /// </summary>
        private static ArticleItem Gasoline()
        {
            ArticleItem articleItem = ArticleItem.GetNew();
            articleItem.Packaging.Type.Set(PackageCode.Get("4G").PackageType.NameSingular);
            articleItem.Packaging.UnCode = "4G";
            articleItem.SetDangerousGood(GasolineRoad(), "");
            return articleItem;
        }

        /// <summary>The users of FormLogin are in the client database, as the manager program keeps it.</summary>
        private static void ClientDatabase()
        {
            // A new Guid in the file name gives every call its own database file in the temp
            // folder, so each FormLogin starts on an unshared client database. Refresh is called
            // after the connection string is set.
            Configuration<AppConfiguration>.GetInstance().ClientDataConnectionString = "Data Source=" + Path.Combine(Path.GetTempPath(), "dgforms_" + Guid.NewGuid().ToString("N") + ".sdf");
            ClientDataContext.Refresh();
        }

        /// <summary>
        /// The type is looked up by its full name in the assembly of FormLicense and is used only
        /// as a Type. If no type of that name exists there, GetType returns null, and the null key
        /// makes the Constructed initializer throw ArgumentNullException when the class is first
        /// used.
        /// </summary>
        private static readonly Type FormMailing = typeof(FormLicense).Assembly.GetType("TELTATRA.PELSALIA.OBDALIO.View.Common.Edit.FormMailing");

        /// <summary>The forms whose callers pass arguments, with those arguments.</summary>
        private static readonly Dictionary<Type, Func<Form>> Constructed = new Dictionary<Type, Func<Form>>
        {
            { typeof(FormExecuteActionProgressState), () => new FormExecuteActionProgressState("Import") },
            { typeof(FormLogin), () => { ClientDatabase(); return new FormLogin(); } },
            { typeof(FormObjectList), () => new FormObjectList(DangerousGoods.GetType(TransportMode.Road), 0, "", "") { ShowOkCancelButtons = false, ShowItemDetailsOnDoubleClick = true } },
            { typeof(FormWebBrowser), () => new FormWebBrowser("html\\transport\\index.html") },
            { typeof(FormMultilingualText), () => new FormMultilingualText(Client.GetNew().ContactPerson.WorkingTitle) },
            { typeof(FormCompositePacking), () => new FormCompositePacking(Gasoline(), TransportMode.Road) },
            { typeof(FormInnerPacking), () => new FormInnerPacking(Gasoline(), TransportMode.Road) },
            { typeof(FormArticleItemSet), () => new FormArticleItemSet(ArticleItem.GetNew()) },
            { typeof(FormArticleItem), () => new FormArticleItem(Gasoline(), false) },
            { typeof(FormLicense), () => new FormLicense { CustomClient = Client.GetNew() } },
            { typeof(FormClient), () => new FormClient(0) },
            { typeof(FormPerson), () => new FormPerson(Client.GetNew().ContactPerson.Copy(), true) },
            { typeof(FormUser), () => new FormUser(0) },
            { typeof(FormSimpleArticleItem), () => new FormSimpleArticleItem(Gasoline(), TransportMode.Road) },
            { typeof(FormSinglePacking), () => new FormSinglePacking(Gasoline(), TransportMode.Road, false) },
            { typeof(FormQuickShipArticleItem), () => new FormQuickShipArticleItem(new QuickShipArticleItem()) },
            { typeof(FormHazardSubstanceItem), () => new FormHazardSubstanceItem(HazardSubstanceItem.GetNew()) },
            { typeof(FormArticleItemCount), () => new FormArticleItemCount(Gasoline()) },
            { typeof(FormAddress), () => new FormAddress(0) },
            { typeof(FormTransportationRule), () => new FormTransportationRule(new TransportationRule()) },
            { typeof(FormOverpack), () => new FormOverpack(Gasoline(), TransportMode.Road, ShippingPapers.GetNew(TransportMode.Road)) },
            { FormMailing, () => (Form)Activator.CreateInstance(FormMailing, new OBDALIO_Import(), "Mailing", "Betreff", "Nachricht", null) },
            { typeof(FormPackingInstructionAir), () => new FormPackingInstructionAir(EntityObject<PackingInstructionAir>.Get(new Dictionary<string, object> { { "Number", "353" } }).ID) },
            { typeof(FormDangerousGood), () => new FormDangerousGood(GasolineRoad()) },
            { typeof(FormLimitsAndLabeling), () => new FormLimitsAndLabeling(Gasoline(), new List<TransportationRule> { new TransportationRule { Name = "Standard" } }) },
            { typeof(FormGlossaryItem), () => new FormGlossaryItem(GlossaryItem.Get("Versandstück")) },
            { typeof(FormLabel), () => new FormLabel((DangerousGoodLabel)GasolineRoad().LabelList[0]) },
            { typeof(ImportData), () => new ImportData(FileHandler.LoadTableFromCsvFile(InstallationInfo.GetCurrentDomainBaseDirectoryWithEndingBackslash() + "files\\default\\ADRESS.CSV", "DataTable")) },
            { typeof(FormShippingPaperWizard), () => new FormShippingPaperWizard(ShippingPapers.GetNew(TransportMode.Road)) },
            { typeof(FormSetupWizard), () => new FormSetupWizard(SetupMode.Installation, false) { HasSignatoryWorkingTitle = false, IsSalesOrderPossible = false } },
            { typeof(FormWelcome), () => new FormWelcome("SimplyShipping") },
        };

        /// <summary>Every form type of View and GUI by name, with the way it is created.</summary>
        public static Dictionary<string, Func<Form>> Forms()
        {
            // Keys are simple type names, so two forms with the same Name in different namespaces
            // or assemblies would make ToDictionary throw ArgumentException. A type missing from
            // Constructed gets a fallback factory: it takes the first entry of GetConstructors,
            // whose order is not fixed, and passes Type.Missing for each parameter. With
            // OptionalParamBinding, an optional parameter then takes its default, so (string title
            // = "x") is called with "x". A required parameter cannot bind to Type.Missing, so such
            // forms need an entry in Constructed. The [0] is evaluated only when the factory runs,
            // so a form with no public constructor fails there and is recorded as a failure.
            return new[] { typeof(FormLicense).Assembly, typeof(FormWelcome).Assembly }
                .SelectMany(assembly => assembly.GetTypes())
                .Where(type => typeof(Form).IsAssignableFrom(type) && !type.IsAbstract)
                .ToDictionary(type => type.Name, type => Constructed.TryGetValue(type, out Func<Form> create) ? create
                    : () => (Form)Activator.CreateInstance(type, BindingFlags.CreateInstance | BindingFlags.Public | BindingFlags.Instance | BindingFlags.OptionalParamBinding, null, type.GetConstructors()[0].GetParameters().Select(parameter => Type.Missing).ToArray(), null));
        }

        /// <summary>
        /// Each factory is created, shown, given one message pump and disposed. A failure is
        /// collected rather than stopping the loop, so one run lists every broken form in the final
        /// assertion message.
        /// </summary>
        [Fact]
        public void EveryFormIsCreatedShownAndDisposed()
        {
            // The previous flag is kept so the finally block can give it back to the other tests
            // of the collection.
            bool persistantData = ClientDataContext.PersistantData;
            ClientDataContext.PersistantData = false;
            // No client is chosen, as when SimplyShipping runs the forms (a manager start chooses one).
            TELTATRA.PELSALIA.OBDALIO.View.Properties.Settings.Default.CurrentClientId = 0;
            List<string> failures = new List<string>();
            // Exceptions thrown in event handlers while messages are pumped can be routed to
            // Application.ThreadException instead of out of Show. This handler records them next
            // to the ones caught around each form.
            ThreadExceptionEventHandler record = (sender, e) => failures.Add(e.Exception.ToString());
            Application.ThreadException += record;
            // A dialog that a form opens while it is shown is answered with Cancel.
            System.Windows.Forms.Timer cancelDialogs = new System.Windows.Forms.Timer { Interval = 100 };
            // Every 100 ms, Cancel is set as the DialogResult of each open modal form, which ends
            // that dialog's ShowDialog loop. Tick is raised through the message loop, so it runs
            // inside a dialog's own loop as well as during DoEvents. ToList copies OpenForms
            // first, because closing a dialog changes that collection during the ForEach.
            cancelDialogs.Tick += (sender, e) => Application.OpenForms.Cast<Form>().Where(open => open.Modal).ToList().ForEach(dialog => dialog.DialogResult = DialogResult.Cancel);
            cancelDialogs.Start();
            try
            {
                foreach (KeyValuePair<string, Func<Form>> form in Forms())
                {
                    try
                    {
                        // The using disposes each form right after it is shown, so its window and
                        // handlers are released before the next factory runs.
                        using (Form created = form.Value())
                        {
                            created.Show();
                            // Load runs inside Show. DoEvents then processes what Show queued,
                            // such as the Shown event and painting, so errors in those handlers
                            // come up while this form is current.
                            Application.DoEvents();
                        }
                    }
                    catch (Exception exception)
                    {
                        // The form's name is put before the exception text so the joined message
                        // tells which factory failed.
                        failures.Add(form.Key + ": " + exception);
                    }
                }
            }
            finally
            {
                // Restoring happens in finally, so a throwing factory or enumeration still leaves
                // the flag, the timer and the event subscription as they were.
                ClientDataContext.PersistantData = persistantData;
                cancelDialogs.Dispose();
                Application.ThreadException -= record;
            }
            // The message is only built into output when the assertion fails; failures are
            // separated by blank lines.
            Assert.True(failures.Count == 0, string.Join("\n\n", failures));
        }

        /// <summary>
        /// Five fields of the owner address of a new client are set. The test then checks that the
        /// wizard's address summary has five lines and that the measured height of its text fits
        /// inside the label.
        /// </summary>
        [Fact]
        public void SetupSummaryShowsEveryLineOfTheAddress()
        {
            // SimplyShipping's Main turns compatible text rendering off before the wizard is made.
            Application.SetCompatibleTextRenderingDefault(false);
            try
            {
                using (FormSetupWizard wizard = new FormSetupWizard(SetupMode.Installation, false, "", Client.GetNew()))
                {
                    wizard.Show();
                    Address address = wizard.Client.OwnerAdress;
                    address.CompanyName = "Muster AG";
                    address.CompanyAddon = "Versand";
                    address.AddressLine1 = "Hauptstrasse 1";
                    address.AddressLine2 = "Gebäude B";
                    address.Place = "Zürich";
                    Label summary = (Label)wizard.Controls.Find("labelAddressData", true)[0];
                    // Layout of the label's parent is forced so the label's size follows the new
                    // text before it is compared with the measured height.
                    summary.Parent.PerformLayout();
                    // Splitting on '\n' counts lines: four line breaks give five parts, one for
                    // each of the five values set above.
                    Assert.Equal(5, summary.Text.Split('\n').Length);
                    // The lower bound of 0 leaves only one condition: the height that TextRenderer
                    // measures for the whole text must not exceed the label's client height, so no
                    // line is cut off.
                    Assert.InRange(TextRenderer.MeasureText(summary.Text, summary.Font).Height, 0, summary.ClientSize.Height);
                }
            }
            finally
            {
                // The finally sets the default back to true even when the wizard or an assertion
                // throws.
                Application.SetCompatibleTextRenderingDefault(true);
            }
        }

        /// <summary>
        /// The contact page's mobile number, typed and left as the user leaves a field, goes into the client's
        /// contact person and the summary.
        /// </summary>
        [Fact]
        public void SetupWizardKeepsTheMobileNumberTyped()
        {
            using (FormSetupWizard wizard = new FormSetupWizard(SetupMode.Installation, false, "", Client.GetNew()))
            {
                wizard.Show();
                ((TabControl)wizard.Controls.Find("wizardPages", true)[0]).SelectedTab = (TabPage)wizard.Controls.Find("tabPageContactPerson", true)[0];
                // The mobile field gets the focus, its text is set, and the focus then moves to
                // the fax field. The field thus loses focus after the text is set, and both
                // assertions are made only after that.
                Control mobile = wizard.Controls.Find("textIOMobileNumber", true)[0];
                mobile.Focus();
                mobile.Text = "079 123 45 67";
                wizard.Controls.Find("textIOFaxNumber", true)[0].Focus();
                Assert.Equal("079 123 45 67", wizard.Client.ContactPerson.MobileNumber);
                Assert.Contains("079 123 45 67", wizard.Controls.Find("labelContactData", true)[0].Text);
            }
        }

        /// <summary>
        /// The sea article takes the first list entry for "1090". The test checks that the
        /// no-flashpoint check box sits to the right of the flashpoint unit label and on the same
        /// row.
        /// </summary>
        [Fact]
        public void SeaPackingShowsNoFlashpointBesideItsUnit()
        {
            ArticleItem acetone = ArticleItem.GetNew();
            acetone.SetDangerousGood(DangerousGoods.GetList("1090", TransportMode.Sea).First());
            using (FormSinglePacking form = new FormSinglePacking(acetone, TransportMode.Sea, false))
            {
                form.Show();
                Control noFlashpoint = form.Controls.Find("checkBoxHasNoFlashpoint", true)[0], unit = form.Controls.Find("labelFlashpointUnit", true)[0];
                // The last two comparisons hold when the vertical ranges overlap, for example unit
                // 10–30 and box 12–29. The bounds of both controls become the failure message.
                Assert.True(noFlashpoint.Left > unit.Left && noFlashpoint.Top < unit.Bottom && unit.Top < noFlashpoint.Bottom, noFlashpoint.Bounds + " " + unit.Bounds);
            }
        }

        /// <summary>The packing type chosen is kept as the next default only with its box checked.</summary>
        [Fact]
        public void PackageTypeIsKeptForNextTimeOnlyWhenAsked()
        {
            // The user setting is set to NewSinglePacking, and the form runs twice, first with the
            // apply box unchecked and then checked. Each run clicks the composite button and reads
            // the setting back. The finally writes back the saved value and calls Save, so the
            // stored settings end as they started.
            TELTATRA.PELSALIA.OBDALIO.View.Properties.Settings settings = TELTATRA.PELSALIA.OBDALIO.View.Properties.Settings.Default;
            int saved = settings.AddPackingListItemSelectionDefault;
            try
            {
                settings.AddPackingListItemSelectionDefault = (int)FormSetPackageType.CreatePackageSelection.NewSinglePacking;
                foreach (bool apply in new[] { false, true })
                    using (FormSetPackageType form = new FormSetPackageType())
                    {
                        form.Show();
                        ((CheckBox)form.Controls.Find("checkBoxApplyForNextTime", true)[0]).Checked = apply;
                        ((Button)form.Controls.Find("ButtonCompositePacking", true)[0]).PerformClick();
                        // In the first pass the setting must still hold NewSinglePacking from
                        // before the loop. That pass has to run before the checked pass changes it
                        // to NewCompositePacking.
                        Assert.Equal(apply ? FormSetPackageType.CreatePackageSelection.NewCompositePacking : FormSetPackageType.CreatePackageSelection.NewSinglePacking,
                            (FormSetPackageType.CreatePackageSelection)settings.AddPackingListItemSelectionDefault);
                    }
            }
            finally
            {
                settings.AddPackingListItemSelectionDefault = saved;
                settings.Save();
            }
        }

        [Fact]
        public void StartupModeUncheckedInTheSettingsIsNoLongerSaved()
        {
            // Startup mode and update path are both saved first, because the finally block calls
            // Save on the shared configuration.
            AppConfiguration configuration = Configuration<AppConfiguration>.GetInstance();
            string[] saved = { configuration.StartupMode, configuration.UpdatePath };
            try
            {
                configuration.StartupMode = "SimplyShipping";
                // The update path points at the loopback address, so any request the form makes to
                // it stays on this machine.
                configuration.UpdatePath = "http://127.0.0.1:9/";
                using (FormAppSettings form = new FormAppSettings())
                {
                    form.Show();
                    ((CheckBox)form.Controls.Find("checkBoxStartupModeSimplyShipping", true)[0]).Checked = false;
                    ((Button)form.Controls.Find("buttonOk", true)[0]).PerformClick();
                }
                // The check runs after the using block, so the form is already disposed and the
                // value read is what OK left in the shared configuration.
                Assert.Equal("StartOBDALIO", configuration.StartupMode);
            }
            finally
            {
                configuration.StartupMode = saved[0];
                configuration.UpdatePath = saved[1];
                configuration.Save();
            }
        }

        [Fact]
        public void CompositePackingTreeShowsEachEntryOnOneLine()
        {
            // The bottle is a sea article with net volume 0.5 and gross weight 1, placed inside a
            // box item that is passed to FormCompositePacking without being shown.
            ArticleItem bottle = ArticleItem.GetNew();
            bottle.SetDangerousGood(DangerousGoods.GetList("1203", TransportMode.Sea).First());
            bottle.HazardSubstance.Quantities.NetVolume.Number = 0.5m;
            bottle.HazardSubstance.Quantities.GrossWeight.Number = 1;
            ArticleItem box = ArticleItem.GetNew();
            box.AddArticleItem(bottle);
            using (FormCompositePacking form = new FormCompositePacking(box, TransportMode.Sea))
            {
                // Nodes[0] and its Nodes[0] throw if the tree has no entry for the bottle or that
                // entry has no child, which also fails the test.
                TreeNode bottleNode = ((TreeView)form.Controls.Find("treeViewInnerPackingList", true)[0]).Nodes[0];
                // Where returns only the texts that contain a line break, so an empty result means
                // each of the two entries fits on a single line.
                Assert.Empty(new[] { bottleNode.Text, bottleNode.Nodes[0].Text }.Where(text => text.Contains("\n")));
            }
        }
    }
}
