' The Product list, query modes, code path, Property list, lookup list.
Imports Microsoft.Win32
Imports Agora.Serduct.SQL

''' <summary>
''' Checks the Product list tree and the Property list held by clsCommon, reached through
''' StartTests.Common, as query modes, code-path hiding and selections change. TreeText flattens the
''' tree into one line per node so checks can test for substrings; a node's text is its name
''' followed, unless hidden, by a space and its dotted code path. Tests that Dispose the window and
''' call StartProgram again check which settings carry over to the next start, and Runner removes
''' those settings before each test.
''' </summary>
Public Class ProductListTests

    Private Shared Function Tree(ByVal main As frmMain) As TreeView
        Return StartTests.Common(main).pUserCtrlSerductListNEW
    End Function

    ''' <summary>Every node's text, depth-first, one a line.</summary>
    Private Shared Function TreeText(ByVal nodes As TreeNodeCollection) As String
        ' Each node's line is followed by its children's lines before the next sibling; an empty
        ' collection gives an empty string, which ends the recursion.
        Return String.Concat(nodes.Cast(Of TreeNode).Select(Function(n) n.Text & vbLf & TreeText(n.Nodes)))
    End Function

    Public Sub TreeListsSerductsTablesAndFieldsWithTheirCodePaths()
        Dim main As frmMain = StartProgram("LocalClient")
        Dim text As String = TreeText(Tree(main).Nodes)
        ' Serducts, then tables, then fields nest three deep, each code path extending its
        ' parent's by a dot and the code.
        Check(text.StartsWith("Sales SALES" & vbLf & "Audit trail SALES.AUDIT" & vbLf & "AUDIT_ID SALES.AUDIT.AUDIT_ID"), text)
        Check(text.Contains("REGION SALES.CUSTOMER.REGION") AndAlso text.Contains("Stock STOCK" & vbLf & "Items STOCK.ITEM"), text)
    End Sub

    Public Sub QueryModesReloadTheTreeAndCheckTheSameItemInBothMenus()
        Dim main As frmMain = StartProgram("LocalClient")
        main.MnuViewQM_DataLink.PerformClick()
        Dim text As String = TreeText(Tree(main).Nodes)
        ' Each query mode reloads the tree with a different set of tables, so a mode is checked by
        ' names that must and must not appear.
        Check(text.Contains("Customers") AndAlso text.Contains("Items") AndAlso Not text.Contains("Orders") AndAlso Not text.Contains("Audit"), "Data Link tables: " & text)
        ' The View menu and a second menu both hold the modes, and choosing one checks the same
        ' mode in both and unchecks the rest.
        Check(main.MnuViewQM_DataLink.Checked AndAlso main.mnuViewQModeDataLink.Checked AndAlso Not main.MnuViewQM_HiddTables.Checked AndAlso Not main.mnuViewQModeAll.Checked, "Data Link checked alone in both")
        main.mnuViewQModeTask.PerformClick()
        text = TreeText(Tree(main).Nodes)
        ' Task mode lists Items but leaves out the hidden Audit table.
        Check(text.Contains("Items") AndAlso Not text.Contains("Audit") AndAlso Not text.Contains("Customers"), "Task tables, the hidden one left out: " & text)
        main.mnuViewQModeAll.PerformClick()
        text = TreeText(Tree(main).Nodes)
        ' All lists every table except the hidden one; only Include Hidden Tables adds it.
        Check(text.Contains("Orders") AndAlso text.Contains("Customers") AndAlso Not text.Contains("Audit"), "All shows no hidden table: " & text)
        Check(main.MnuViewQM_All.Checked AndAlso main.mnuViewQModeAll.Checked AndAlso Not main.MnuViewQM_Task.Checked, "All checked in both")
        main.MnuViewQM_HiddTables.PerformClick()
        Check(TreeText(Tree(main).Nodes).Contains("Audit trail"), "Include Hidden Tables shows it")
        Check(main.MnuViewQM_HiddTables.Checked AndAlso main.mnuViewQModeIncHidTables.Checked AndAlso Not main.mnuViewQModeAll.Checked, "Include Hidden Tables checked in both")
    End Sub

    Public Sub RefreshReloadsTheTreeAsItStands()
        Dim main As frmMain = StartProgram("LocalClient")
        main.MnuViewQM_SummRpt.PerformClick()
        Dim before As String = TreeText(Tree(main).Nodes)
        ' Removing the first node changes the tree so Refresh has something to restore; the
        ' reloaded text must equal the text taken before the removal.
        Tree(main).Nodes(0).Remove()
        main.ToolViewRefresh.PerformClick()
        ' The summary report mode is kept through Refresh: Orders listed, Customers not.
        Check(TreeText(Tree(main).Nodes) = before AndAlso before.Contains("Orders") AndAlso Not before.Contains("Customers"), "reloaded in the same mode: " & before)
    End Sub

    Public Sub HideCodePathRelabelsTheNodesAndIsKeptForTheNextStart()
        Dim main As frmMain = StartProgram("LocalClient")
        main.HideCodePath.PerformClick()
        ' With code paths hidden, node texts are the bare names, e.g. "Sales" and "AUDIT_ID".
        Check(Tree(main).Nodes(0).Text = "Sales" AndAlso Tree(main).Nodes(0).Nodes(0).Nodes(0).Text = "AUDIT_ID", "code paths hidden")
        main.Dispose()
        ' Disposing and starting again reads the stored setting, so the menu comes up checked and
        ' the tree already hidden.
        main = StartProgram("LocalClient")
        Check(main.HideCodePath.Checked AndAlso Tree(main).Nodes(0).Text = "Sales", "applied at the next start")
        main.HideCodePath.PerformClick()
        Check(Not main.HideCodePath.Checked AndAlso Tree(main).Nodes(0).Nodes(0).Text = "Audit trail SALES.AUDIT", "shown again")
        ' GetValue with an empty value name reads the key's default value, where the setting is
        ' stored as the text False after unchecking.
        Check(Registry.GetValue("HKEY_CURRENT_USER\Software\Vision\SerductSQL\HideCodePath", "", Nothing) = "False", "kept in the registry")
    End Sub

    Public Sub SelectingAFieldShowsItsPropertiesAndThePaneStateIsKept()
        Dim main As frmMain = StartProgram("LocalClient")
        ' First serduct, its second table, that table's third field: REGION in the customer table.
        Dim region As TreeNode = Tree(main).Nodes(0).Nodes(1).Nodes(2)
        Tree(main).SelectedNode = region
        Dim list As ListView = StartTests.Common(main).pUserCtrlPropertyList
        Dim shown As String = String.Join(";", list.Items.Cast(Of ListViewItem).Select(Function(i) i.Text & "=" & i.SubItems(1).Text))
        ' The list shows name, code path, type and whether a lookup list exists, as item text and
        ' first subitem.
        Check(shown = "Name=REGION;Code path=SALES.CUSTOMER.REGION;Type=TEXT;Lookup list=True", shown)
        ' Auto-hiding the pane is recorded and restored as the pane's state at the next start.
        main.DockLayoutManager1.ToolWindows("PropertyList").State = Xceed.DockingWindows.ToolWindowState.AutoHide
        main.Dispose()
        main = StartProgram("LocalClient")
        Check(main.DockLayoutManager1.ToolWindows("PropertyList").State = Xceed.DockingWindows.ToolWindowState.AutoHide, "opens auto-hidden at the next start")
        main.DockLayoutManager1.ToolWindows("PropertyList").State = Xceed.DockingWindows.ToolWindowState.Docked
        ' Docking it again resets pHidePropPane in clsCommon.
        Check(Not StartTests.Common(main).pHidePropPane, "docked again is recorded")
    End Sub

    Public Sub LookupShowsTheFieldsListOrSaysThereIsNone()
        Dim main As frmMain = StartProgram("LocalClient")
        Using dialogs As New Dialogs()
            main.mnuViewLookupList.PerformClick()
            Check(dialogs.SeenText.Contains("Select a field that has a lookup list."), "no field selected: " & dialogs.SeenText)
            ' The second field of the same table has no lookup list, so the same message is
            ' expected.
            Tree(main).SelectedNode = Tree(main).Nodes(0).Nodes(1).Nodes(1)
            ' Clearing Seen makes the next check see only what the next command showed.
            dialogs.Seen.Clear()
            main.ToolViewLookupList.PerformClick()
            Check(dialogs.SeenText.Contains("Select a field that has a lookup list."), "field without a list: " & dialogs.SeenText)
            Tree(main).SelectedNode = Tree(main).Nodes(0).Nodes(1).Nodes(2)
            dialogs.Seen.Clear()
            main.mnuViewLookupList.PerformClick()
            ' Describe joins each grid row's cells with a space, so each lookup entry appears as
            ' its value and description, e.g. "N North".
            Check(dialogs.SeenText.Contains("N North" & vbLf & "S South"), "values and descriptions: " & dialogs.SeenText)
        End Using
    End Sub

    Public Sub EmbeddedWithASerductCodeListsOnlyThatSerduct()
        ' The serduct code passed to the constructor limits the tree to that one serduct.
        Dim main As New frmMain(False, "STOCK", New clsSerductSQLApp)
        Check(main.AgoraLogon("LocalClient", "host", "", "en"), "logon")
        main.Show()
        Check(Tree(main).Nodes.Count = 1 AndAlso Tree(main).Nodes(0).Text = "Stock STOCK", TreeText(Tree(main).Nodes))
    End Sub

End Class
