Imports System.IO
Imports TELTATRA.PELSALIA.Base.Client
Imports TELTATRA.PELSALIA.Base.IO
Imports TELTATRA.PELSALIA.Base.Regulations
Imports SimplyShipping
Imports TELTATRA.PELSALIA.OBDALIO.View.Common.Edit
Imports TELTATRA.PELSALIA.OBDALIO.View.Common

''' <summary>
''' The wizard's paper as frmLayout, frmDGItems and frmSpecific keep it: the new paper of modPublic,
''' its items and its specific data written through SimplyShippingIO into the user's CSV files, and
''' reopened as File › Open (frmShippingPaperList) does.
''' </summary>
Public Class ShippingPaperTests
    Implements IDisposable

    Private ReadOnly root As String = Start.NewFolder()

    Public Sub New()
        TELTATRA.PELSALIA.Base.ClientDataContext.PersistantData = False
        ' The user's folder starts as a copy of the default files, as Program makes it.
        Directory.CreateDirectory(Path.Combine(root, "users", "Admin"))
        For Each file As String In Directory.GetFiles(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "files", "default"), "*.CSV")
            IO.File.Copy(file, Path.Combine(root, "users", "Admin", Path.GetFileName(file)))
        Next
        SimplyShippingIO.UserFolderPath = root
        AppUser = SimplyShippingIO.GetUser(1)
        ' As View.Environment.InitializeCoreData sets it, after SimplyShippingIO has loaded the configuration.
        Start.CoreData()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.Delete(root, True)
    End Sub

    <Fact>
    Public Sub SavedMultimodalPaperIsReopenedWithItsItemsAndData()
        ShippingPaperViewModel = New TELTATRA.PELSALIA.OBDALIO.View.Models.ShippingPaperViewModel(GetNewShippingPaper(TransportMode.Sea, True))
        ShippingPaperViewModel.Shipper = "Test AG" & vbCrLf & "8000 Zürich"
        SimplyShippingIO.SetShippingPaper(ShippingPaperViewModel.ShippingPaper, AppUser, False)

        ' frmDGItems: a single packing of 2 × 5 L acetone
        Dim item As ArticleItem = ArticleItem.GetNew()
        item.Packaging.Type.Set(PackageCode.Get("4G").PackageType.NameSingular)
        item.Packaging.UnCode = "4G"
        item.SetDangerousGood(DangerousGoods.GetList("1090", TransportMode.Sea)(0))
        item.CountOfArticles = 2
        item.HazardSubstance.Quantities.NetVolume.Number = 5
        Assert.Empty(ShippingPaperViewModel.AddArticleItem(item))
        SimplyShippingIO.SetShippingPaperItem(ShippingPaperViewModel.ShippingPaper.ID, TransportMode.Sea, item, AppUser, 0, True)

        ' frmSpecific
        ShippingPaperViewModel.Reference = "Auftrag 4711"
        ShippingPaperViewModel.PortOfDeparture = "Basel"
        SimplyShippingIO.SetShippingPaper(ShippingPaperViewModel.ShippingPaper, AppUser, True)

        Dim entry As ShippingPaperListEntry = Assert.Single(SimplyShippingIO.GetShippingPaperListEntries(TransportMode.Sea, AppUser))
        Dim reopened As ShippingPaperSea = Assert.IsType(Of ShippingPaperSea)(GetShippingPaper(entry.ID))
        Assert.Equal("Test AG" & vbCrLf & "8000 Zürich", reopened.ShipperText)
        Assert.Equal("Auftrag 4711", reopened.Reference)
        Assert.Equal("Basel", reopened.PortOfDeparture)
        Assert.True(reopened.IncludeRoadShipment)
        Dim reopenedItem As ArticleItem = Assert.Single(reopened.ArticleItems)
        Assert.Equal("1090", reopenedItem.TransportationProperty.DangerousGoodSea.UnNumber)
        Assert.Equal(2, reopenedItem.CountOfArticles)
        Assert.Equal("10" & ChrW(&HA0) & "L", reopenedItem.GetTotalQuantity(TELTATRA.PELSALIA.Base.Common.QuantityType.NetVolume, TransportMode.Sea).ToString())
    End Sub

    ''' <summary>
    ''' frmDGItems › Add › "Begrenzte Mengen (LQ)": the composite packing dialog confirms benzine in
    ''' an inner packaging of 1 L (the limited quantity of UN 1203) and refuses 2 L.
    ''' </summary>
    <Fact>
    Public Sub LimitedQuantityPackingIsConfirmedWithinItsLimitOnly()
        ShippingPaperViewModel = New TELTATRA.PELSALIA.OBDALIO.View.Models.ShippingPaperViewModel(GetNewShippingPaper(TransportMode.Road, False))
        Dim Settings As SimplyShipping.My.MySettings = SimplyShipping.My.Settings
        Dim Saved As Object() = {Settings.ShowAddPackingListItemSelection, Settings.AddPackingListItemSelectionDefault}
        Settings.ShowAddPackingListItemSelection = False
        Settings.AddPackingListItemSelectionDefault = FormSetPackageType.CreatePackageSelection.NewLimitedQuantityPacking
        Dim Bottle As ArticleItem = ArticleItem.GetNew()
        Bottle.SetDangerousGood(DangerousGoods.GetList("1203", TransportMode.Road)(0))
        Bottle.HazardSubstance.Quantities.NetVolume.Number = 1
        Dim OkEnabled As New List(Of Boolean)
        Using Timer As New Timer With {.Interval = 100}
            AddHandler Timer.Tick, Sub()
                                       Dim Packing As FormCompositePacking = Application.OpenForms.OfType(Of FormCompositePacking)().FirstOrDefault()
                                       ' The dialog opens the dangerous goods list for its first inner packaging: the bottle is added instead.
                                       If Application.OpenForms.OfType(Of FormObjectList)().Any() Then
                                           Application.OpenForms.OfType(Of FormObjectList)().First().Close()
                                       ElseIf Packing IsNot Nothing AndAlso OkEnabled.Count = 0 Then
                                           Dim Model As Object = GetType(FormCompositePacking).GetField("compositePackingViewModel", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Packing)
                                           Dim Ok As Button = GetType(FormCompositePacking).GetField("buttonOk", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Packing)
                                           Model.AddChildArticleItem(Bottle)
                                           OkEnabled.Add(Ok.Enabled)
                                           Bottle.HazardSubstance.Quantities.NetVolume.Number = 2
                                           OkEnabled.Add(Ok.Enabled)
                                           Packing.Close()
                                       End If
                                   End Sub
            Timer.Start()
            Try
                GetType(frmDGItems).GetMethod("ButtonNewPackingListItem_Click", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(New frmDGItems(), {Nothing, EventArgs.Empty})
            Finally
                Settings.ShowAddPackingListItemSelection = CBool(Saved(0))
                Settings.AddPackingListItemSelectionDefault = CInt(Saved(1))
            End Try
        End Using
        Assert.Equal({True, False}, OkEnabled)
        Assert.Empty(ShippingPaperViewModel.ShippingPaper.ArticleItems)
    End Sub

    ''' <summary>
    ''' frmSpecific: a road paper is made in German (paper language 0, saved as its two-letter code),
    ''' a sea paper in English (paper language 1).
    ''' </summary>
    <Fact>
    Public Sub PaperLanguageIsGermanByRoadAndEnglishBySea()
        Dim Languages As New List(Of String)
        For Each Mode As TransportMode In {TransportMode.Road, TransportMode.Sea}
            ShippingPaperViewModel = New TELTATRA.PELSALIA.OBDALIO.View.Models.ShippingPaperViewModel(GetNewShippingPaper(Mode, False))
            Using Form As New frmSpecific()
                Form.Show()
                Form.SaveDataToDatabase()
                Languages.Add(Form.ComboDataIOShippingPaperLanguage.ValueText)
            End Using
        Next
        Assert.Equal({"DE|Deutsch", "EN|English"}, Languages)
        Assert.Equal("de", TELTATRA.PELSALIA.Base.Client.ShippingPaperLayout.CustomTwoLetterLanguageCode)
    End Sub

    ''' <summary>frmDGItems' tree shows each packing and its goods on one line: Mono's tree draws no second line.</summary>
    <Fact>
    Public Sub PackingTreeShowsEachEntryOnOneLine()
        ShippingPaperViewModel = New TELTATRA.PELSALIA.OBDALIO.View.Models.ShippingPaperViewModel(GetNewShippingPaper(TransportMode.Sea, False))
        Dim Bottle As ArticleItem = ArticleItem.GetNew()
        Bottle.SetDangerousGood(DangerousGoods.GetList("1203", TransportMode.Sea)(0))
        Bottle.HazardSubstance.Quantities.NetVolume.Number = 0.5D
        Bottle.HazardSubstance.Quantities.GrossWeight.Number = 1
        Dim Box As ArticleItem = ArticleItem.GetNew()
        Box.AddArticleItem(Bottle)
        ' The box's node as SetPackingList fills it.
        Dim BoxNode As New System.Windows.Forms.TreeNode
        GetType(frmDGItems).GetMethod("AddPackingListChildItems", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(New frmDGItems(), {BoxNode, Box})
        Dim BottleNode As System.Windows.Forms.TreeNode = BoxNode.Nodes(0)
        Assert.Empty({BottleNode.Text, BottleNode.Nodes(0).Text}.Where(Function(Text) Text.Contains(vbCr) OrElse Text.Contains(vbLf)))
    End Sub

End Class
