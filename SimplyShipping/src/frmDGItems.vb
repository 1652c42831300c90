' Shows and edits the packing list of the current shipping paper as a tree, and keeps the shipping
' paper view model and the database in step with every change. Each rebuild goes through
' SetPackingList. It sorts the paper's article items, creates one bold node per package and
' recurses into child items, and gives each leaf package one italic content node. Every handler
' that adds, edits, copies, removes or moves items into overpacks first changes
' ShippingPaperViewModel or its ShippingPaper, then writes the affected item with
' SimplyShippingIO, then rebuilds the tree. Button and context menu states are recomputed from the
' selected node's Tag, which holds either an ArticleItem or an IDangerousGood. Layout IDs 10 and
' 11 switch off or narrow several of the add paths.
Imports System.Text
Imports System.ComponentModel
Imports TELTATRA.PELSALIA.Base
Imports TELTATRA.PELSALIA.Base.App
Imports TELTATRA.PELSALIA.Base.Client
Imports TELTATRA.PELSALIA.Base.Common
Imports TELTATRA.PELSALIA.Base.IO
Imports TELTATRA.PELSALIA.Base.Regulations
Imports TELTATRA.PELSALIA.OBDALIO
Imports TELTATRA.PELSALIA.OBDALIO.View.Common
Imports TELTATRA.PELSALIA.OBDALIO.View.Common.Edit
Imports TELTATRA.PELSALIA.OBDALIO.View.Common.View

''' <summary>
''' IFormNavigation supplies the next form's name and the save step, both in the Public Methods
''' region at the end of the class.
''' </summary>
Public Class frmDGItems
    Implements IFormNavigation

    ''' <summary>
    ''' Package code given to every new item created by the non-article add paths, before its
    ''' packing dialog opens.
    ''' </summary>
    Private Const DEFAULT_OUTER_PACKAGING_UNCODE = "4G"
    ''' <summary>
    ''' Set by a node double-click and consumed by the next BeforeCollapse, so that a double-click
    ''' opening the editor does not also fold the node.
    ''' </summary>
    Private doubleClickedNode As Boolean = False

    Private Sub FrmDGItems_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The checkbox mirrors the view model; if this assignment changes the value,
        ' CheckedChanged writes the same value back and refreshes the comment before the tree
        ' exists.
        CheckBoxUseExemptionQuantityRule.Checked = ShippingPaperViewModel.UseExemptionQuantityRule

        ' Builds the tree, which also sets the buttons and the main form's Next button.
        SetPackingList()
    End Sub

    Private Sub FrmDGItems_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' SetPackingListButtonState turns the main form's Next button off while the list is empty,
        ' so it is switched back on when this form closes. The cast requires the MDI parent to be
        ' a frmMain.
        CType(MdiParent, frmMain).cmdNext.Enabled = True
    End Sub

    Private Sub TreeViewPackingList_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles treeViewPackingList.AfterSelect
        ' The Edit, Copy and Remove buttons depend on the kind of node selected, so they are
        ' recomputed on each selection.
        SetPackingListButtonState()
    End Sub

    Private Sub ButtonNewPackingListItem_Click(sender As Object, e As EventArgs) Handles ButtonAddPackingListItem.Click
        ' -1 means no package type was chosen; only values of 0 or more continue to the create
        ' paths below.
        Dim createSelection As FormSetPackageType.CreatePackageSelection = -1

        ' With layout 11 the only add path is picking a road dangerous good, which becomes a new
        ' item added straight to the view model without a packing dialog.
        If ShippingPaperViewModel.ShippingPaper.Layout.ID = 11 Then
            Dim selectionForm As New FormObjectList(GetType(DangerousGoodRoad), 0, String.Empty, String.Empty)
            selectionForm.ShowDialog()

            If selectionForm.SelectedObjectId > 0 Then
                Dim DangerousGood As IDangerousGood = DangerousGoods.Get(selectionForm.SelectedObjectId, ShippingPaperViewModel.TransportMode)
                ' Goods whose transport status is NotPermitted are rejected with an error message
                ' and nothing is added.
                If DangerousGood.TransportStatus = TransportStatus.NotPermitted Then
                    App.Message.ShowError(My.Resources.FormDangerousGoodItems_ErrorMessage_ForbiddenToTransport)
                Else
                    Dim ArticleItem As ArticleItem = ArticleItem.GetNew
                    ArticleItem.SetDangerousGood(DangerousGood, "")
                    ShippingPaperViewModel.AddArticleItem(ArticleItem)
                    SetPackingList()
                End If
            End If
        Else

            ' When the setting is on, the user picks the package type in a dialog; otherwise the
            ' last stored choice is reused without asking.
            If My.Settings.ShowAddPackingListItemSelection Then
                Dim formPackageType As New FormSetPackageType With {
                    .IsArticleDataEnabled = SimplyShippingIO.HasArticles(AppUser) And Not ShippingPaperViewModel.ShippingPaper.Layout.ID = 10,
                    .IsExceptedQuantityEnabled = ShippingPaperViewModel.TransportMode = TransportMode.Air And My.Settings.UseExceptedQuantityRule,
                    .IsLimitedQuantityEnabled = My.Settings.UseLimitedQuantityRule And Not ShippingPaperViewModel.ShippingPaper.Layout.ID = 10,
                    .IsCompositePackingEnabled = Not ShippingPaperViewModel.ShippingPaper.Layout.ID = 10
                }
                If formPackageType.ShowDialog = DialogResult.OK Then createSelection = formPackageType.CreateSelection
                ' The dialog's current selection is stored as the default for the next time the
                ' dialog is skipped.
                My.Settings.AddPackingListItemSelectionDefault = formPackageType.CreateSelection
                My.Settings.Save()
            Else
                createSelection = My.Settings.AddPackingListItemSelectionDefault
            End If

            If createSelection >= 0 Then
                Dim updatePackingList As Boolean = False

                ' Article path: the chosen stored article is opened in the dialog that matches its
                ' package state, then added.
                If createSelection = FormSetPackageType.CreatePackageSelection.CreatePackageFromArticleData Then

                    Dim formArticleList As New frmArticleList(0)
                    If formArticleList.ShowDialog = DialogResult.OK AndAlso formArticleList.SelectedObjectId > 0 Then
                        Dim changedProperties As New List(Of String)
                        Dim ArticleItem As ArticleItem = SimplyShippingIO.GetArticle(formArticleList.SelectedObjectId, AppUser, False).Copy
                        Dim formAddItem As New Form
                        ' Only dangerous-goods articles that have packaging get a packing dialog;
                        ' any other article only gets its count set.
                        If ArticleItem.IsSubjectOfDangerousGood(ShippingPaperViewModel.TransportMode) And Not ArticleItem.Packaging.IsEmpty Then
                            ' These range tests rely on the order of the PackageState values: up
                            ' to SinglePacking, CompositePacking through AllPackedInOne, and
                            ' Overpack or above.
                            If ArticleItem.PackageStates(ShippingPaperViewModel.TransportMode) <= PackageState.SinglePacking Then
                                formAddItem = New FormSinglePacking(ArticleItem, ShippingPaperViewModel.TransportMode, AppClient.OwnerAdress.IsSwissAddress)
                            ElseIf ArticleItem.PackageStates(ShippingPaperViewModel.TransportMode) >= PackageState.CompositePacking And ArticleItem.PackageStates(ShippingPaperViewModel.TransportMode) <= PackageState.AllPackedInOne Then
                                Dim articleQuantityState As QuantityState = ArticleItem.GetQuantityState(ShippingPaperViewModel.TransportMode)
                                ' A quantity state at or above FullDangerousGood switches the
                                ' limited rule off, and one at or above LimitedQuantity switches
                                ' the excepted rule off, before the children copy the parent's
                                ' flags.
                                If articleQuantityState >= QuantityState.FullDangerousGood Then ArticleItem.SetUseQuantityRule(QuantityRule.Limited, False)
                                If articleQuantityState >= QuantityState.LimitedQuantity Then ArticleItem.SetUseQuantityRule(QuantityRule.Excepted, False)
                                For Each childItem As ArticleItem In ArticleItem.ChildArticleItems
                                    childItem.SetUseQuantityRule(QuantityRule.Limited, ArticleItem.UseQuantityRules(QuantityRule.Limited))
                                    childItem.SetUseQuantityRule(QuantityRule.Excepted, ArticleItem.UseQuantityRules(QuantityRule.Excepted))

                                    ' For a full dangerous good, a child with no gross weight gets
                                    ' one: the net weight if positive, else net volume times
                                    ' relative density, e.g. volume 2 and density 1.2 give 2.4.
                                    If articleQuantityState = QuantityState.FullDangerousGood And childItem.HazardSubstance.Quantities.GrossWeight.Number = 0 Then
                                        If childItem.HazardSubstance.Quantities.NetWeight.Number > 0 Then
                                            childItem.HazardSubstance.Quantities.GrossWeight.Number = childItem.HazardSubstance.Quantities.NetWeight.Number
                                        Else
                                            childItem.HazardSubstance.Quantities.GrossWeight.Number = childItem.HazardSubstance.Quantities.NetVolume.Number * childItem.HazardSubstance.RelativeDensity
                                        End If
                                    End If
                                Next

                                formAddItem = New FormCompositePacking(ArticleItem, ShippingPaperViewModel.TransportMode) With {.CustomArticleSelectionForm = New frmArticleList(0)}
                            ElseIf ArticleItem.PackageStates(ShippingPaperViewModel.TransportMode) >= PackageState.Overpack Then
                                formAddItem = New FormOverpack(ArticleItem, ShippingPaperViewModel.TransportMode, ShippingPaperViewModel.ShippingPaper)
                            End If
                        Else
                            formAddItem = New FormArticleItemCount(ArticleItem)
                        End If
                        If Not IsNothing(formAddItem) Then

                            ' Any result other than Cancel counts as accepted.
                            If Not formAddItem.ShowDialog = DialogResult.Cancel Then
                                ' AddArticleItem returns messages about properties it changed.
                                ' Only when the list is empty is the item written with
                                ' SetShippingPaperItem and the tree marked for rebuild; otherwise
                                ' the messages are shown, separated by blank lines.
                                changedProperties = ShippingPaperViewModel.AddArticleItem(ArticleItem)
                                If changedProperties.Count > 0 Then
                                    MsgBox(String.Join(vbLf & vbLf, changedProperties), MsgBoxStyle.Information)
                                Else
                                    SimplyShippingIO.SetShippingPaperItem(ShippingPaperViewModel.ShippingPaper.ID, ShippingPaperViewModel.TransportMode, ArticleItem, AppUser, 0, True)
                                    updatePackingList = True
                                End If
                            End If
                        End If
                    End If
                    ' The article list dialog is disposed whichever branch ran above.
                    formArticleList.Dispose()
                Else
                    ' Starts as Cancel so that a path which shows no dialog, such as a rejected or
                    ' unselected dangerous good, adds nothing.
                    Dim packingDialogResult As DialogResult = DialogResult.Cancel
                    Dim ArticleItem As ArticleItem = ArticleItem.GetNew
                    ' The new item's packaging type name and package code both come from the
                    ' default code, so the two stay consistent.
                    Dim PackageType As PackageType = PackageCode.Get(DEFAULT_OUTER_PACKAGING_UNCODE).PackageType
                    ArticleItem.Packaging.Type.Set(PackageType.NameSingular)
                    ArticleItem.Packaging.UnCode = DEFAULT_OUTER_PACKAGING_UNCODE

                    If createSelection = FormSetPackageType.CreatePackageSelection.CreateCompositePacking Then
                        packingDialogResult = (New FormCompositePacking(ArticleItem, ShippingPaperViewModel.TransportMode) With {.CustomArticleSelectionForm = New frmArticleList(0)}).ShowDialog
                    ElseIf createSelection = FormSetPackageType.CreatePackageSelection.CreateOuterPacking Then
                        ' Limited quantity packings start with excepted quantity switched off.
                        ArticleItem.SetUseQuantityRule(QuantityRule.Excepted, False)

                        packingDialogResult = (New FormCompositePacking(ArticleItem, ShippingPaperViewModel.TransportMode) With {.CustomArticleSelectionForm = New frmArticleList(0)}).ShowDialog
                    ElseIf createSelection = FormSetPackageType.CreatePackageSelection.CreateSinglePacking Then
                        ' For layout 10 the dangerous goods list is narrowed by the layout's own
                        ' filter; for any other layout no filter is passed.
                        Dim formObjectSelection As New FormObjectList(Regulations.DangerousGoods.GetType(ShippingPaperViewModel.TransportMode), 0, String.Empty, If(ShippingPaperViewModel.ShippingPaper.Layout.ID = 10, ShippingPaperViewModel.ShippingPaper.Layout.DangerousGoodsFilter, String.Empty))
                        formObjectSelection.ShowDialog()

                        If formObjectSelection.SelectedObjectId > 0 Then
                            Dim DangerousGood As IDangerousGood = DangerousGoods.Get(formObjectSelection.SelectedObjectId, ShippingPaperViewModel.TransportMode)
                            If DangerousGood.TransportStatus = TransportStatus.NotPermitted Then
                                App.Message.ShowError(My.Resources.FormDangerousGoodItems_ErrorMessage_ForbiddenToTransport)
                            Else
                                ArticleItem.SetDangerousGood(DangerousGood, "")
                                packingDialogResult = (New FormSinglePacking(ArticleItem, ShippingPaperViewModel.TransportMode, AppClient.OwnerAdress.IsSwissAddress)).ShowDialog
                            End If
                        End If
                        formObjectSelection.Dispose()
                    ElseIf createSelection = FormSetPackageType.CreatePackageSelection.CreateOverpack Then
                        ' An overpack starts with both the limited and the excepted rule switched
                        ' off, and it is then filled in the composite packing dialog.
                        ArticleItem.SetUseQuantityRule(QuantityRule.Limited, False)
                        ArticleItem.SetUseQuantityRule(QuantityRule.Excepted, False)

                        packingDialogResult = (New FormCompositePacking(ArticleItem, ShippingPaperViewModel.TransportMode) With {.CustomArticleSelectionForm = New frmArticleList(0)}).ShowDialog
                    End If

                    ' The same add-then-save rule as the article path: writing and rebuilding
                    ' happen only when AddArticleItem reports no changed properties.
                    If Not packingDialogResult = DialogResult.Cancel Then
                        Dim changedProperties As List(Of String) = ShippingPaperViewModel.AddArticleItem(ArticleItem)
                        If changedProperties.Count > 0 Then
                            MsgBox(String.Join(vbLf & vbLf, changedProperties), MsgBoxStyle.Information)
                        Else
                            SimplyShippingIO.SetShippingPaperItem(ShippingPaperViewModel.ShippingPaper.ID, ShippingPaperViewModel.TransportMode, ArticleItem, AppUser, 0, True)
                            updatePackingList = True
                        End If
                    End If
                End If

                ' The tree is rebuilt once, and only if an item was written.
                If updatePackingList Then SetPackingList()

            End If
        End If
    End Sub

    Private Sub ButtonEditPackingListItem_Click(sender As Object, e As EventArgs) Handles ButtonEditPackingListItem.Click
        EditSelectedPackingListItem()
    End Sub

    Private Sub ButtonCopyPackingListItem_Click(sender As Object, e As EventArgs) Handles ButtonCopyPackingListItem.Click
        CopySelectedPackingListItem()
    End Sub

    Private Sub ButtonRemovePackingListItem_Click(sender As Object, e As EventArgs) Handles ButtonRemovePackingListItem.Click
        RemoveSelectedPackingListItem()
    End Sub

    Private Sub ButtonClearPackingList_Click(sender As Object, e As EventArgs) Handles ButtonBlankPackingList.Click
        ' After confirmation the items are cleared in memory and in the database before the now
        ' empty tree is rebuilt.
        If MessageBox.Show(My.Resources.MSG_FRMDGITEMS_4, String.Empty, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            ShippingPaperViewModel.ShippingPaper.ClearArticleItems()
            SimplyShippingIO.RemoveAllShippingPaperItems(ShippingPaperViewModel.ShippingPaper.ID, AppUser)
            SetPackingList()
        End If
    End Sub

    Private Sub TreeViewPackingList_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles treeViewPackingList.NodeMouseDoubleClick
        ' The flag must be set before editing; the next BeforeCollapse checks it.
        doubleClickedNode = True
        EditSelectedPackingListItem()
    End Sub

    Private Sub TreeViewPackingList_BeforeCollapse(sender As Object, e As TreeViewCancelEventArgs) Handles treeViewPackingList.BeforeCollapse
        If doubleClickedNode Then
            ' Only the first collapse after a double-click is cancelled, and the flag is reset so
            ' later collapses behave normally.
            e.Cancel = True
            doubleClickedNode = False
        End If
    End Sub

    Private Sub ContextMenuPackingList_Opening(sender As Object, e As CancelEventArgs) Handles contextMenuPackingList.Opening
        ' Overpack targets are rebuilt on every opening, so the submenu always lists the current
        ' overpacks.
        toolStripMenuItemAddToExistingOverpack.DropDownItems.Clear()
        If Not treeViewPackingList.SelectedNode Is Nothing Then
            ' Content nodes carry an IDangerousGood and can only be shown; edit and remove are for
            ' package nodes that are not inner packings.
            toolStripMenuItemShowPackingListItem.Enabled = TypeOf treeViewPackingList.SelectedNode.Tag Is IDangerousGood
            toolStripMenuItemEditPackingListItem.Enabled = Not TypeOf treeViewPackingList.SelectedNode.Tag Is IDangerousGood AndAlso TryCast(treeViewPackingList.SelectedNode?.Tag, ArticleItem)?.PackageStates(ShippingPaperViewModel.TransportMode) <> PackageState.InnerPacking
            toolStripMenuItemRemovePackingListItem.Enabled = Not TypeOf treeViewPackingList.SelectedNode.Tag Is IDangerousGood AndAlso TryCast(treeViewPackingList.SelectedNode?.Tag, ArticleItem)?.PackageStates(ShippingPaperViewModel.TransportMode) <> PackageState.InnerPacking

            If TypeOf treeViewPackingList.SelectedNode.Tag Is ArticleItem Then
                ' Starts disabled and is only turned on below for items that may go into an
                ' overpack.
                toolStripMenuItemAddArticleItemToOverpack.Enabled = False
                ' Overpacks and inner packings cannot themselves be put into an overpack.
                If TryCast(treeViewPackingList.SelectedNode.Tag, ArticleItem).PackageStates(ShippingPaperViewModel.TransportMode) <> PackageState.Overpack AndAlso TryCast(treeViewPackingList.SelectedNode.Tag, ArticleItem).PackageStates(ShippingPaperViewModel.TransportMode) <> PackageState.InnerPacking Then
                    Dim tempOverpack As ArticleItem = Nothing
                    ' If the item already sits in an overpack, that overpack is remembered so it
                    ' is left out of the target list.
                    If TryCast(treeViewPackingList.SelectedNode.Tag, ArticleItem).ParentArticleItem?.PackageStates(ShippingPaperViewModel.TransportMode) = PackageState.Overpack Then tempOverpack = TryCast(treeViewPackingList.SelectedNode.Tag, ArticleItem).ParentArticleItem

                    ' If() turns the Nothing from a missing parent into False, so an item without
                    ' a parent may create a new overpack, while one already inside an overpack may
                    ' not.
                    toolStripMenuItemCreateOverpack.Enabled = Not If(TryCast(treeViewPackingList.SelectedNode.Tag, ArticleItem).ParentArticleItem?.PackageStates(ShippingPaperViewModel.TransportMode) = PackageState.Overpack, False)

                    toolStripMenuItemAddToExistingOverpack.Enabled = False
                    ' Only top-level nodes are scanned, because overpacks are found among the
                    ' paper's top-level items. Each menu entry carries its overpack in Tag for the
                    ' click handler.
                    For Each nodeItemOverpack As TreeNode In treeViewPackingList.Nodes
                        If TryCast(nodeItemOverpack.Tag, ArticleItem).PackageStates(ShippingPaperViewModel.TransportMode) = PackageState.Overpack Then
                            If Not TryCast(nodeItemOverpack.Tag, ArticleItem) Is tempOverpack Then
                                Dim toolStripMenuItem As New ToolStripMenuItem(nodeItemOverpack.Text) With {.Tag = nodeItemOverpack.Tag}
                                ' The handler is attached by code because these menu items only
                                ' exist while the menu is built.
                                AddHandler toolStripMenuItem.Click, AddressOf ToolStripMenutItemAddToExistingOverpack_Click
                                toolStripMenuItemAddToExistingOverpack.DropDownItems.Add(toolStripMenuItem)
                                toolStripMenuItemAddToExistingOverpack.Enabled = True
                            End If
                        End If
                    Next

                    ' The parent entry is usable when at least one of its two options is.
                    toolStripMenuItemAddArticleItemToOverpack.Enabled = toolStripMenuItemCreateOverpack.Enabled OrElse toolStripMenuItemAddToExistingOverpack.Enabled
                End If
                ' Removing from an overpack is offered only when the item's parent is an overpack;
                ' a missing parent gives Nothing, which If() turns into False.
                toolStripMenuItemRemoveOverpack.Enabled = If(TryCast(treeViewPackingList.SelectedNode.Tag, ArticleItem).ParentArticleItem?.PackageStates(ShippingPaperViewModel.TransportMode) = PackageState.Overpack OrElse TryCast(treeViewPackingList.SelectedNode.Tag, ArticleItem).ParentArticleItem?.PackageStates(ShippingPaperViewModel.TransportMode) = PackageState.Overpack, False)
            Else
                toolStripMenuItemAddArticleItemToOverpack.Enabled = False
                toolStripMenuItemRemoveOverpack.Enabled = False
            End If
        End If
    End Sub

    Private Sub ToolStripMenuItemShowPackingListItem_Click(sender As Object, e As EventArgs) Handles toolStripMenuItemShowPackingListItem.Click
        EditSelectedPackingListItem()
    End Sub

    Private Sub ToolStripMenuItemEditPackingListItem_Click(sender As Object, e As EventArgs) Handles toolStripMenuItemEditPackingListItem.Click
        EditSelectedPackingListItem()
    End Sub

    Private Sub ToolStripMenuItemRemovePackingListItem_Click(sender As Object, e As EventArgs) Handles toolStripMenuItemRemovePackingListItem.Click
        RemoveSelectedPackingListItem()
    End Sub

    Private Sub ToolStripMenuItemCreateOverpack_Click(sender As Object, e As EventArgs) Handles toolStripMenuItemCreateOverpack.Click
        Dim Overpack As ArticleItem = ArticleItem.GetNew
        ' The new item is marked as an overpack before its dialog opens; the selected item is only
        ' moved into it if the dialog returns OK.
        Overpack.Packaging.IsOverpack = True
        If (New FormOverpack(Overpack, ShippingPaperViewModel.TransportMode, ShippingPaperViewModel.ShippingPaper)).ShowDialog = DialogResult.OK Then
            ShippingPaperViewModel.ShippingPaper.MoveArticleItem(TryCast(treeViewPackingList.SelectedNode.Tag, ArticleItem), Overpack)
            SimplyShippingIO.SetShippingPaperItem(ShippingPaperViewModel.ShippingPaper.ID, ShippingPaperViewModel.TransportMode, Overpack, AppUser, 0, True)
            SetPackingList()
        End If
    End Sub

    Private Sub ToolStripMenutItemAddToExistingOverpack_Click(sender As Object, e As EventArgs)
        ' The target overpack comes from the Tag set on the menu entry when the context menu was
        ' opened.
        ShippingPaperViewModel.ShippingPaper.MoveArticleItem(TryCast(treeViewPackingList.SelectedNode.Tag, ArticleItem), TryCast(TryCast(sender, ToolStripMenuItem).Tag, ArticleItem))
        SimplyShippingIO.SetShippingPaperItem(ShippingPaperViewModel.ShippingPaper.ID, ShippingPaperViewModel.TransportMode, TryCast(TryCast(sender, ToolStripMenuItem).Tag, ArticleItem), AppUser, 0, True)
        SetPackingList()
    End Sub

    Private Sub ToolStripMenuItemRemoveOverpack_Click(sender As Object, e As EventArgs) Handles toolStripMenuItemRemoveOverpack.Click
        Dim SelectedArticleItem As ArticleItem = TryCast(treeViewPackingList.SelectedNode.Tag, ArticleItem)
        ' The parent is read before the move, so the former overpack can still be written after
        ' the item leaves it.
        Dim Overpack As ArticleItem = SelectedArticleItem.ParentArticleItem
        ' Moving to Nothing takes the item out of its overpack; both the item and the former
        ' overpack are then saved.
        ShippingPaperViewModel.ShippingPaper.MoveArticleItem(TryCast(treeViewPackingList.SelectedNode.Tag, ArticleItem), Nothing)
        SimplyShippingIO.SetShippingPaperItem(ShippingPaperViewModel.ShippingPaper.ID, ShippingPaperViewModel.TransportMode, SelectedArticleItem, AppUser, 0, True)
        SimplyShippingIO.SetShippingPaperItem(ShippingPaperViewModel.ShippingPaper.ID, ShippingPaperViewModel.TransportMode, Overpack, AppUser, 0, True)
        SetPackingList()
    End Sub

    Private Sub ToolStripMenuItemCreateMarking_Click(sender As Object, e As EventArgs)
        Dim packageMarkingGenerator As New PackageMarkingGenerator With {.ShippingPaper = ShippingPaperViewModel.ShippingPaper}
        ' The marking is created only if the page setup dialog returns OK; the wait cursor covers
        ' the creation.
        If ShowPackageMarkingSelectionToSetPageSizeAndOrientation(packageMarkingGenerator) = DialogResult.OK Then
            Me.Cursor = Cursors.WaitCursor
            packageMarkingGenerator.CreateAndShow(CType(treeViewPackingList.SelectedNode.Tag, ArticleItem))
            Me.Cursor = Cursors.Default
        End If
    End Sub

#Region "Private Methods"

    ''' <summary>
    ''' The chosen page size and orientation are copied into the generator's template manager only
    ''' on OK; the dialog result is returned either way so the caller can stop.
    ''' </summary>
    Private Function ShowPackageMarkingSelectionToSetPageSizeAndOrientation(ByVal packageMarkingGenerator As PackageMarkingGenerator) As DialogResult
        Dim formSetDinPageSize As New FormSetPackageMarking
        Dim selectionResult As DialogResult = formSetDinPageSize.ShowDialog
        If selectionResult = DialogResult.OK Then
            packageMarkingGenerator.TemplateManager.PackageMarkingPageSize = formSetDinPageSize.DinPageSize
            packageMarkingGenerator.TemplateManager.PackageMarkingPageOrientation = formSetDinPageSize.PageOrientation
        End If
        Return selectionResult
    End Function

    Private Sub CopySelectedPackingListItem()
        ' CopyArticleItem returns the new copy, which is written as a new shipping paper item
        ' before the tree is rebuilt.
        SimplyShippingIO.SetShippingPaperItem(ShippingPaperViewModel.ShippingPaper.ID, ShippingPaperViewModel.TransportMode, ShippingPaperViewModel.CopyArticleItem(TryCast(treeViewPackingList.SelectedNode.Tag, ArticleItem)), AppUser, 0, True)
        SetPackingList()
    End Sub

    Private Sub EditSelectedPackingListItem()
        If Not treeViewPackingList.SelectedNode Is Nothing Then
            ' Content nodes open the dangerous good itself; package nodes open the dialog that
            ' matches their package state.
            If TypeOf treeViewPackingList.SelectedNode.Tag Is IDangerousGood Then
                Dim formDangerousGood As New FormDangerousGood(TryCast(treeViewPackingList.SelectedNode.Tag, IDangerousGood))
                formDangerousGood.ShowDialog()
            Else
                ' Items that are not dangerous goods only have a count to edit.
                If Not TryCast(treeViewPackingList.SelectedNode.Tag, ArticleItem).IsSubjectOfDangerousGood(ShippingPaperViewModel.TransportMode) Then

                    Dim formAddItem As New FormArticleItemCount(TryCast(treeViewPackingList.SelectedNode.Tag, ArticleItem))
                    formAddItem.ShowDialog()

                ElseIf TryCast(treeViewPackingList.SelectedNode.Tag, ArticleItem).PackageStates(ShippingPaperViewModel.TransportMode) = PackageState.InnerPacking Then

                    Dim formAddItemInnerPacking As New FormInnerPacking(TryCast(treeViewPackingList.SelectedNode.Tag, ArticleItem), ShippingPaperViewModel.TransportMode)
                    formAddItemInnerPacking.ShowDialog()
                ElseIf TryCast(treeViewPackingList.SelectedNode.Tag, ArticleItem).PackageStates(ShippingPaperViewModel.TransportMode) = PackageState.SinglePacking Then

                    Dim formAddItemSinglePacking As New FormSinglePacking(TryCast(treeViewPackingList.SelectedNode.Tag, ArticleItem), ShippingPaperViewModel.TransportMode, False)
                    formAddItemSinglePacking.ShowDialog()
                ElseIf TryCast(treeViewPackingList.SelectedNode.Tag, ArticleItem).PackageStates(ShippingPaperViewModel.TransportMode) = PackageState.CompositePacking OrElse TryCast(treeViewPackingList.SelectedNode.Tag, ArticleItem).PackageStates(ShippingPaperViewModel.TransportMode) = PackageState.AllPackedInOne Then
                    Dim formEditCompositePacking As New FormCompositePacking(TryCast(treeViewPackingList.SelectedNode.Tag, ArticleItem), ShippingPaperViewModel.TransportMode) With {.CustomArticleSelectionForm = New frmArticleList(0), .CustomUser = AppUser}
                    formEditCompositePacking.ShowDialog()
                ElseIf TryCast(treeViewPackingList.SelectedNode.Tag, ArticleItem).PackageStates(ShippingPaperViewModel.TransportMode) = PackageState.Overpack Then
                    Dim formEditOverpack As New FormOverpack(TryCast(treeViewPackingList.SelectedNode.Tag, ArticleItem), ShippingPaperViewModel.TransportMode, ShippingPaperViewModel.ShippingPaper)
                    formEditOverpack.ShowDialog()
                End If
                ' The view model is notified and the tree rebuilt after any of these dialogs,
                ' whatever it returned, since the dialogs edit the item in place.
                ShippingPaperViewModel.ArticleItemsChanged()
                SetPackingList()

            End If
        Else
            ' Reached when no node is selected.
            MessageBox.Show(My.Resources.MSG_FRMDGITEMS_2, String.Empty, MessageBoxButtons.OK)
        End If
    End Sub

    Private Sub RemoveSelectedPackingListItem()
        If MessageBox.Show(My.Resources.Request_RemoveItem, String.Empty, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            ' Content nodes carry no ArticleItem, so confirming on one of them removes nothing.
            If Not IsNothing(TryCast(treeViewPackingList.SelectedNode.Tag, ArticleItem)) Then
                ShippingPaperViewModel.RemoveArticleItem(TryCast(treeViewPackingList.SelectedNode.Tag, ArticleItem))
                ' The item is removed by its ID.
                SimplyShippingIO.RemoveShippingPaperItem(TryCast(treeViewPackingList.SelectedNode.Tag, ArticleItem).ID, AppUser)
                SetPackingList()
            End If
        End If
    End Sub

    Private Sub SetPackingList()
        treeViewPackingList.Nodes.Clear()

        ' Sorts the paper's own list in place, so the new order remains after the rebuild.
        ShippingPaperViewModel.ShippingPaper.ArticleItems.Sort()
        For Each ArticleItem As ArticleItem In ShippingPaperViewModel.ShippingPaper.ArticleItems
            Dim ItemNode As New TreeNode
            treeViewPackingList.Nodes.Add(ItemNode)
            ' The node is added to the tree before it is filled, and its children are built
            ' recursively from the item's ChildArticleItems.
            SetPackingListItem(ItemNode, ArticleItem)
            AddPackingListChildItems(ItemNode, ArticleItem)
        Next

        ' The empty tree is hidden so that the panel's Paint handler can draw the placeholder in
        ' its place.
        treeViewPackingList.Visible = treeViewPackingList.Nodes.Count > 0
        treeViewPackingList.ExpandAll()

        ' After each rebuild the first node is selected, so any earlier selection is not kept.
        If treeViewPackingList.Nodes.Count >= 1 Then treeViewPackingList.SelectedNode = treeViewPackingList.Nodes(0)

        SetPackingListButtonState()
        ' Also refreshes the exemption quantity comment, which depends on the items just listed.
        SetAdrComment()
    End Sub

    Private Sub TableLayoutPanelMain_Paint(sender As Object, e As PaintEventArgs) Handles TableLayoutPanelMain.Paint
        ' The placeholder is drawn only while the tree has no nodes.
        If treeViewPackingList.Nodes.Count <= 0 Then
            Dim controlPlaceholder As New StringFormat
            controlPlaceholder.LineAlignment = StringAlignment.Center
            controlPlaceholder.Alignment = StringAlignment.Center

            Dim PrintArea As New Rectangle()
            ' The placeholder starts below rows 0 and 1 and leaves out rows 3 and 4 at the bottom.
            ' E.g. panel height 400 with row heights 30, 40, 50 and 40 gives y offset 70 and
            ' height 240. Row heights are converted to Int16.
            PrintArea.Location = New Point(TableLayoutPanelMain.Location.X,
                                           TableLayoutPanelMain.Location.Y + Convert.ToInt16(TableLayoutPanelMain.RowStyles(0).Height +
                                           TableLayoutPanelMain.RowStyles(1).Height))
            PrintArea.Width = TableLayoutPanelMain.Size.Width
            PrintArea.Height = TableLayoutPanelMain.Size.Height -
                               Convert.ToInt16(TableLayoutPanelMain.RowStyles(0).Height +
                                               TableLayoutPanelMain.RowStyles(1).Height +
                                               TableLayoutPanelMain.RowStyles(3).Height +
                                               TableLayoutPanelMain.RowStyles(4).Height)

            e.Graphics.DrawRectangle(Pens.DarkGray, PrintArea)

            ' The fill is inset by one pixel so that the gray border stays visible around the
            ' white area.
            PrintArea.X += 1
            PrintArea.Y += 1
            PrintArea.Width -= 1
            PrintArea.Height -= 1

            e.Graphics.FillRectangle(Brushes.White, PrintArea)

            e.Graphics.DrawString(My.Resources.MSG_FRMDGITEMS_7, New Drawing.Font("Tahoma", 12), Brushes.Black, PrintArea, controlPlaceholder)
        End If
    End Sub

    Private Sub SetPackingListItem(ByVal ItemNode As TreeNode, ByVal ArticleItem As ArticleItem)
        ' The node keeps its item in Tag; every handler reads the selection back with TryCast from
        ' here.
        ItemNode.Tag = ArticleItem

        If ArticleItem.PackageStates(ShippingPaperViewModel.TransportMode) = PackageState.Overpack Then
            ' Overpack nodes read like "2 OVERPACK (Box), OP-1": the article count, then the
            ' packaging type and the marked identification, each only if present.
            Dim textBuilder As New StringBuilder(String.Format("{0} OVERPACK", ArticleItem.CountOfArticles))
            If Not String.IsNullOrEmpty(ArticleItem.Packaging.Type.CurrentCulture) Then
                textBuilder.Append(String.Format(" ({0})", ArticleItem.Packaging.Type.CurrentCulture))
            End If
            If Not String.IsNullOrEmpty(ArticleItem.Packaging.MarkedIdentification) Then
                textBuilder.Append(String.Format(", {0}", ArticleItem.Packaging.MarkedIdentification))
            End If
            ItemNode.Text = textBuilder.ToString
        Else
            ItemNode.Text = ArticleItem.GetArticlePackagingShippingExpression(ShippingPaperViewModel.TransportMode, False, 1)

            ' Only the first line of the shipping expression is kept, e.g. "1 box" plus a newline
            ' plus more gives "1 box", and the article number is then appended in parentheses.
            If ItemNode.Text.Contains(Environment.NewLine) Then
                ItemNode.Text = ItemNode.Text.Substring(0, ItemNode.Text.IndexOf(Environment.NewLine)).TrimEnd()
            End If

            If Not String.IsNullOrEmpty(ArticleItem.ArticleNumber) Then
                ItemNode.Text = String.Format("{0} ({1})", ItemNode.Text, ArticleItem.ArticleNumber)
            End If
            ' Package nodes are bold, and the content nodes added below them are italic.
            ItemNode.NodeFont = New Font(treeViewPackingList.Font, FontStyle.Bold)
        End If
    End Sub

    Private Sub AddPackingListChildItems(ByVal ParentNode As TreeNode, ByVal ArticleItem As ArticleItem)
        ' Items with children get one node per child, recursively; leaf items instead get a single
        ' content node.
        If ArticleItem.ChildArticleItems.Count > 0 Then
            For Each ChildArticleItem As ArticleItem In ArticleItem.ChildArticleItems
                Dim ChildNode As New TreeNode
                ParentNode.Nodes.Add(ChildNode)

                SetPackingListItem(ChildNode, ChildArticleItem)
                AddPackingListChildItems(ChildNode, ChildArticleItem)
            Next
        Else
            ' A leaf overpack gets no content node.
            If Not ArticleItem.PackageStates(ShippingPaperViewModel.TransportMode) = PackageState.Overpack Then
                Dim ChildNodeContent As New TreeNode
                ParentNode.Nodes.Add(ChildNodeContent)

                If ArticleItem.IsSubjectOfDangerousGood(ShippingPaperViewModel.TransportMode) Then
                    ChildNodeContent.Text = ArticleItem.GetDefaultDangerousGoodExpression(ShippingPaperViewModel.TransportMode)
                ElseIf Not String.IsNullOrEmpty(ArticleItem.Name.CurrentCulture) Then
                    ChildNodeContent.Text = ArticleItem.Name.CurrentCulture
                End If

                If ChildNodeContent.Text.Contains(Environment.NewLine) Then
                    ' Here the first line is dropped and the text after its line break is
                    ' kept. That is the opposite of the cut on package nodes.
                    ChildNodeContent.Text = ChildNodeContent.Text.Remove(0, ChildNodeContent.Text.IndexOf(Environment.NewLine)).TrimStart()
                End If

                ' Only dangerous-goods content nodes get a Tag, holding the dangerous good for the
                ' current transport mode; the IDangerousGood checks in the menu, buttons and edit
                ' handler match these nodes.
                If ArticleItem.IsSubjectOfDangerousGood(ShippingPaperViewModel.TransportMode) Then ChildNodeContent.Tag = ArticleItem.TransportationProperty.DangerousGoods(ShippingPaperViewModel.TransportMode)

                ChildNodeContent.NodeFont = New Font(treeViewPackingList.Font, FontStyle.Italic)
            End If
        End If
    End Sub

    Private Sub SetPackingListButtonState()
        ' Layout 11 allows one item: Add works only while the list is empty, and Edit and Copy are
        ' off, while Remove and Clear still work.
        Dim formDesign As Boolean = ShippingPaperViewModel.ShippingPaper.Layout.ID = 11

        ButtonAddPackingListItem.Enabled = (Not formDesign) Or (formDesign And ShippingPaperViewModel.ShippingPaper.ArticleItems.Count = 0)
        ' Edit, Remove and Copy need a selected package node that is neither a content node nor an
        ' inner packing; Copy also needs a dangerous-goods item.
        ButtonEditPackingListItem.Enabled = (Not formDesign) And treeViewPackingList.Nodes.Count > 0 AndAlso Not TypeOf treeViewPackingList.SelectedNode?.Tag Is IDangerousGood AndAlso TryCast(treeViewPackingList.SelectedNode?.Tag, ArticleItem)?.PackageStates(ShippingPaperViewModel.TransportMode) <> PackageState.InnerPacking
        ButtonRemovePackingListItem.Enabled = treeViewPackingList.Nodes.Count > 0 AndAlso Not TypeOf treeViewPackingList.SelectedNode?.Tag Is IDangerousGood AndAlso TryCast(treeViewPackingList.SelectedNode?.Tag, ArticleItem)?.PackageStates(ShippingPaperViewModel.TransportMode) <> PackageState.InnerPacking
        ButtonCopyPackingListItem.Enabled = (Not formDesign) And treeViewPackingList.Nodes.Count > 0 AndAlso Not TypeOf treeViewPackingList.SelectedNode?.Tag Is IDangerousGood AndAlso TryCast(treeViewPackingList.SelectedNode?.Tag, ArticleItem)?.PackageStates(ShippingPaperViewModel.TransportMode) <> PackageState.InnerPacking AndAlso TryCast(treeViewPackingList.SelectedNode?.Tag, ArticleItem)?.IsSubjectOfDangerousGood(ShippingPaperViewModel.TransportMode)
        ButtonBlankPackingList.Enabled = treeViewPackingList.Nodes.Count > 0
        ' The main form's Next button follows whether the list has any items.
        CType(MdiParent, frmMain).cmdNext.Enabled = treeViewPackingList.Nodes.Count > 0

    End Sub

    Private Sub SetAdrComment()
        ' The icon and label are shown only when the paper holds exemption quantities.
        pbComment.Visible = ShippingPaperViewModel.HasExemptionQuantity
        lblComment.Visible = ShippingPaperViewModel.HasExemptionQuantity

        If ShippingPaperViewModel.HasExemptionQuantity Then
            ' The cast requires the shipping paper to be a ShippingPaperRoad whenever
            ' HasExemptionQuantity is true. A full paper, or the exemption rule switched off,
            ' selects the transport icon and message; otherwise the tick and the other message are
            ' used.
            If CType(ShippingPaperViewModel.ShippingPaper, ShippingPaperRoad).IsFullAdr Or Not ShippingPaperViewModel.UseExemptionQuantityRule Then
                pbComment.Image = My.Resources.adr_transport
                ' The label is the resource text followed by the exemption quantity sum and a
                ' closing parenthesis.
                lblComment.Text = $"{My.Resources.MSG_FRMDGITEMS_6}{ShippingPaperViewModel.ExemptionQuantitySum})"
            Else
                pbComment.Image = My.Resources.Tick_18x18
                lblComment.Text = $"{My.Resources.MSG_FRMDGITEMS_5}{ShippingPaperViewModel.ExemptionQuantitySum})"
            End If
        Else
            ' With no exemption quantity, row 3 is collapsed to zero height; the Paint placeholder
            ' subtracts this row, so it grows to fill the space.
            TableLayoutPanelMain.RowStyles(3).Height = 0
        End If
    End Sub

#End Region

#Region "Public Methods"

    Public Function GetNextFormName() As String Implements IFormNavigation.GetNextFormName
        Return "frmSpecific"
    End Function

    Public Sub SaveDataToDatabase() Implements IFormNavigation.SaveDataToDatabase
        ' Writes the whole shipping paper held by the view model.
        SimplyShippingIO.SetShippingPaper(ShippingPaperViewModel.ShippingPaper, AppUser, False)
    End Sub
#End Region

    Private Sub CheckBoxUseExemptionQuantityRule_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxUseExemptionQuantityRule.CheckedChanged
        ' The view model holds the rule flag, and the comment is refreshed at once because its
        ' icon and text depend on it.
        ShippingPaperViewModel.UseExemptionQuantityRule = CheckBoxUseExemptionQuantityRule.Checked
        SetAdrComment()
    End Sub

End Class
