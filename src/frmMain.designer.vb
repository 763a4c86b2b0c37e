<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If IsAppMode Then
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
            MyBase.Dispose(disposing)
        Else
            HideForm = True
            Me.Hide()

        End If
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.MainMenu = New System.Windows.Forms.MenuStrip
        Me.ParentBarFile = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFileNewQuery = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFileOpen = New System.Windows.Forms.ToolStripMenuItem
        Me.toolStripSeparator = New System.Windows.Forms.ToolStripSeparator
        Me.mnuFileSave = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFileSaveAs = New System.Windows.Forms.ToolStripMenuItem
        Me.toolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuFileExit = New System.Windows.Forms.ToolStripMenuItem
        Me.ParentBarEdit = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEditClear = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuEditFind = New System.Windows.Forms.ToolStripMenuItem
        Me.toolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.UndoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RedoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEditFindNext = New System.Windows.Forms.ToolStripMenuItem
        Me.ParentBarView = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuViewLookupList = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuViewQueryMode = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuViewQM_All = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuViewQM_SummLink = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuViewQM_SummRpt = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuViewQM_DataLink = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuViewQM_DetRpt = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuViewQM_HiddTables = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuViewQM_Task = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuViewRefresh = New System.Windows.Forms.ToolStripMenuItem
        Me.HideCodePath = New System.Windows.Forms.ToolStripMenuItem
        Me.ParentBarOutput = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuOutputPrint = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuOutputXL = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuOutputXml = New System.Windows.Forms.ToolStripMenuItem
        Me.ParentBarTools = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuToolsSQLDebug = New System.Windows.Forms.ToolStripMenuItem
        Me.RunSQLStatementToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ShowParamsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItemRunSQL = New System.Windows.Forms.ToolStripMenuItem
        Me.WindowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CascadeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HorizontalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.VerticalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator
        Me.ParentBarHelp = New System.Windows.Forms.ToolStripMenuItem
        Me.ContentsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.toolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuHelpAbout = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolBar = New System.Windows.Forms.ToolStrip
        Me.ToolFileNewQuery = New System.Windows.Forms.ToolStripButton
        Me.ToolFileOpen = New System.Windows.Forms.ToolStripButton
        Me.ToolFileSave = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolViewRunSQL = New System.Windows.Forms.ToolStripButton
        Me.ToolViewRefresh = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolQueryMode = New System.Windows.Forms.ToolStripSplitButton
        Me.mnuViewQModeAll = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuViewQModeSummLink = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuViewQModeSummRpt = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuViewQModeDataLink = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuViewQModeDetRpt = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuViewQModeIncHidTables = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuViewQModeTask = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolEditUndo = New System.Windows.Forms.ToolStripButton
        Me.ToolEditRedo = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolEditFind = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolOutputPrint = New System.Windows.Forms.ToolStripButton
        Me.ToolViewLookupList = New System.Windows.Forms.ToolStripButton
        Me.ToolSQLDebug = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolEditClear = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.StatusBarAdv = New System.Windows.Forms.StatusStrip
        Me.DockLayoutManager1 = New Xceed.DockingWindows.DockLayoutManager
        Me.toolstripNonAppMode = New System.Windows.Forms.ToolStrip
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.MainMenu.SuspendLayout()
        Me.ToolBar.SuspendLayout()
        CType(Me.DockLayoutManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MainMenu
        '
        Me.MainMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ParentBarFile, Me.ParentBarEdit, Me.ParentBarView, Me.ParentBarOutput, Me.ParentBarTools, Me.WindowToolStripMenuItem, Me.ParentBarHelp})
        Me.MainMenu.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu.Name = "MainMenu"
        Me.MainMenu.Size = New System.Drawing.Size(902, 24)
        Me.MainMenu.TabIndex = 0
        Me.MainMenu.Text = "MenuStrip1"
        '
        'ParentBarFile
        '
        Me.ParentBarFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFileNewQuery, Me.mnuFileOpen, Me.toolStripSeparator, Me.mnuFileSave, Me.mnuFileSaveAs, Me.toolStripSeparator1, Me.mnuFileExit})
        Me.ParentBarFile.Name = "ParentBarFile"
        Me.ParentBarFile.ShortcutKeyDisplayString = ""
        Me.ParentBarFile.Size = New System.Drawing.Size(35, 20)
        Me.ParentBarFile.Tag = "@FILE&"
        Me.ParentBarFile.Text = "&File"
        '
        'mnuFileNewQuery
        '
        Me.mnuFileNewQuery.Image = My.Resources.document_add
        Me.mnuFileNewQuery.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnuFileNewQuery.Name = "mnuFileNewQuery"
        Me.mnuFileNewQuery.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.mnuFileNewQuery.Size = New System.Drawing.Size(140, 22)
        Me.mnuFileNewQuery.Tag = "@NEW&"
        Me.mnuFileNewQuery.Text = "New"
        '
        'mnuFileOpen
        '
        Me.mnuFileOpen.Image = CType(resources.GetObject("mnuFileOpen.Image"), System.Drawing.Image)
        Me.mnuFileOpen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnuFileOpen.Name = "mnuFileOpen"
        Me.mnuFileOpen.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.mnuFileOpen.Size = New System.Drawing.Size(140, 22)
        Me.mnuFileOpen.Tag = "@OPEN&"
        Me.mnuFileOpen.Text = "&Open"
        '
        'toolStripSeparator
        '
        Me.toolStripSeparator.Name = "toolStripSeparator"
        Me.toolStripSeparator.Size = New System.Drawing.Size(137, 6)
        '
        'mnuFileSave
        '
        Me.mnuFileSave.Image = CType(resources.GetObject("mnuFileSave.Image"), System.Drawing.Image)
        Me.mnuFileSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnuFileSave.Name = "mnuFileSave"
        Me.mnuFileSave.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.mnuFileSave.Size = New System.Drawing.Size(140, 22)
        Me.mnuFileSave.Tag = "@SAVE&"
        Me.mnuFileSave.Text = "&Save"
        '
        'mnuFileSaveAs
        '
        Me.mnuFileSaveAs.Name = "mnuFileSaveAs"
        Me.mnuFileSaveAs.Size = New System.Drawing.Size(140, 22)
        Me.mnuFileSaveAs.Tag = "@SAVE_AS &A"
        Me.mnuFileSaveAs.Text = "Save &As"
        '
        'toolStripSeparator1
        '
        Me.toolStripSeparator1.Name = "toolStripSeparator1"
        Me.toolStripSeparator1.Size = New System.Drawing.Size(137, 6)
        '
        'mnuFileExit
        '
        Me.mnuFileExit.Name = "mnuFileExit"
        Me.mnuFileExit.Size = New System.Drawing.Size(140, 22)
        Me.mnuFileExit.Tag = "@EXIT&"
        Me.mnuFileExit.Text = "E&xit"
        '
        'ParentBarEdit
        '
        Me.ParentBarEdit.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuEditClear, Me.ToolStripSeparator4, Me.mnuEditFind, Me.toolStripSeparator3, Me.UndoToolStripMenuItem, Me.RedoToolStripMenuItem, Me.mnuEditFindNext})
        Me.ParentBarEdit.Name = "ParentBarEdit"
        Me.ParentBarEdit.Size = New System.Drawing.Size(37, 20)
        Me.ParentBarEdit.Tag = "@EDIT&"
        Me.ParentBarEdit.Text = "&Edit"
        '
        'mnuEditClear
        '
        Me.mnuEditClear.Image = CType(resources.GetObject("mnuEditClear.Image"), System.Drawing.Image)
        Me.mnuEditClear.Name = "mnuEditClear"
        Me.mnuEditClear.Size = New System.Drawing.Size(137, 22)
        Me.mnuEditClear.Tag = "@CLEAR& &r"
        Me.mnuEditClear.Text = "&Clear"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(134, 6)
        '
        'mnuEditFind
        '
        Me.mnuEditFind.Image = CType(resources.GetObject("mnuEditFind.Image"), System.Drawing.Image)
        Me.mnuEditFind.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnuEditFind.Name = "mnuEditFind"
        Me.mnuEditFind.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.mnuEditFind.Size = New System.Drawing.Size(137, 22)
        Me.mnuEditFind.Tag = "@FIND&"
        Me.mnuEditFind.Text = "&Find"
        '
        'toolStripSeparator3
        '
        Me.toolStripSeparator3.Name = "toolStripSeparator3"
        Me.toolStripSeparator3.Size = New System.Drawing.Size(134, 6)
        '
        'UndoToolStripMenuItem
        '
        Me.UndoToolStripMenuItem.Image = CType(resources.GetObject("UndoToolStripMenuItem.Image"), System.Drawing.Image)
        Me.UndoToolStripMenuItem.Name = "UndoToolStripMenuItem"
        Me.UndoToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Z), System.Windows.Forms.Keys)
        Me.UndoToolStripMenuItem.Size = New System.Drawing.Size(137, 22)
        Me.UndoToolStripMenuItem.Tag = "@UNDO &U"
        Me.UndoToolStripMenuItem.Text = "&Undo"
        '
        'RedoToolStripMenuItem
        '
        Me.RedoToolStripMenuItem.Image = CType(resources.GetObject("RedoToolStripMenuItem.Image"), System.Drawing.Image)
        Me.RedoToolStripMenuItem.Name = "RedoToolStripMenuItem"
        Me.RedoToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Y), System.Windows.Forms.Keys)
        Me.RedoToolStripMenuItem.Size = New System.Drawing.Size(137, 22)
        Me.RedoToolStripMenuItem.Tag = "@REDO &R"
        Me.RedoToolStripMenuItem.Text = "&Redo"
        '
        'mnuEditFindNext
        '
        Me.mnuEditFindNext.Image = CType(resources.GetObject("mnuEditFindNext.Image"), System.Drawing.Image)
        Me.mnuEditFindNext.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnuEditFindNext.Name = "mnuEditFindNext"
        Me.mnuEditFindNext.ShortcutKeys = System.Windows.Forms.Keys.F3
        Me.mnuEditFindNext.ShowShortcutKeys = False
        Me.mnuEditFindNext.Size = New System.Drawing.Size(137, 22)
        Me.mnuEditFindNext.Text = "Find &Next"
        Me.mnuEditFindNext.Visible = False
        '
        'ParentBarView
        '
        Me.ParentBarView.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuViewLookupList, Me.mnuViewQueryMode, Me.ToolStripSeparator2, Me.mnuViewRefresh, Me.HideCodePath})
        Me.ParentBarView.Name = "ParentBarView"
        Me.ParentBarView.Size = New System.Drawing.Size(41, 20)
        Me.ParentBarView.Tag = "@MNU_VIEW"
        Me.ParentBarView.Text = "View"
        '
        'mnuViewLookupList
        '
        Me.mnuViewLookupList.Image = CType(resources.GetObject("mnuViewLookupList.Image"), System.Drawing.Image)
        Me.mnuViewLookupList.Name = "mnuViewLookupList"
        Me.mnuViewLookupList.Size = New System.Drawing.Size(148, 22)
        Me.mnuViewLookupList.Tag = "@LOOKUPLIST"
        Me.mnuViewLookupList.Text = "&Lookup"
        '
        'mnuViewQueryMode
        '
        Me.mnuViewQueryMode.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuViewQM_All, Me.MnuViewQM_SummLink, Me.MnuViewQM_SummRpt, Me.MnuViewQM_DataLink, Me.MnuViewQM_DetRpt, Me.MnuViewQM_HiddTables, Me.MnuViewQM_Task})
        Me.mnuViewQueryMode.Image = My.Resources.funnel
        Me.mnuViewQueryMode.Name = "mnuViewQueryMode"
        Me.mnuViewQueryMode.Size = New System.Drawing.Size(148, 22)
        Me.mnuViewQueryMode.Tag = "@QUERY_MODE"
        Me.mnuViewQueryMode.Text = "Query Mode"
        '
        'MnuViewQM_All
        '
        Me.MnuViewQM_All.Name = "MnuViewQM_All"
        Me.MnuViewQM_All.Size = New System.Drawing.Size(179, 22)
        Me.MnuViewQM_All.Tag = "@ALL"
        Me.MnuViewQM_All.Text = "All"
        '
        'MnuViewQM_SummLink
        '
        Me.MnuViewQM_SummLink.Name = "MnuViewQM_SummLink"
        Me.MnuViewQM_SummLink.Size = New System.Drawing.Size(179, 22)
        Me.MnuViewQM_SummLink.Tag = "@QMOD_SUMLINK&"
        Me.MnuViewQM_SummLink.Text = "Summary Link"
        '
        'MnuViewQM_SummRpt
        '
        Me.MnuViewQM_SummRpt.Name = "MnuViewQM_SummRpt"
        Me.MnuViewQM_SummRpt.Size = New System.Drawing.Size(179, 22)
        Me.MnuViewQM_SummRpt.Tag = "@QMOD_SUMREPT"
        Me.MnuViewQM_SummRpt.Text = "Summary Report"
        '
        'MnuViewQM_DataLink
        '
        Me.MnuViewQM_DataLink.Name = "MnuViewQM_DataLink"
        Me.MnuViewQM_DataLink.Size = New System.Drawing.Size(179, 22)
        Me.MnuViewQM_DataLink.Tag = "@QMOD_DATALINK"
        Me.MnuViewQM_DataLink.Text = "Data Link"
        '
        'MnuViewQM_DetRpt
        '
        Me.MnuViewQM_DetRpt.Name = "MnuViewQM_DetRpt"
        Me.MnuViewQM_DetRpt.Size = New System.Drawing.Size(179, 22)
        Me.MnuViewQM_DetRpt.Tag = "@QMOD_DETRPT"
        Me.MnuViewQM_DetRpt.Text = "Detail Report"
        '
        'MnuViewQM_HiddTables
        '
        Me.MnuViewQM_HiddTables.Checked = True
        Me.MnuViewQM_HiddTables.CheckState = System.Windows.Forms.CheckState.Checked
        Me.MnuViewQM_HiddTables.Name = "MnuViewQM_HiddTables"
        Me.MnuViewQM_HiddTables.Size = New System.Drawing.Size(179, 22)
        Me.MnuViewQM_HiddTables.Tag = "@TALBES_HIDDEN"
        Me.MnuViewQM_HiddTables.Text = "Include Hidden Tables"
        '
        'MnuViewQM_Task
        '
        Me.MnuViewQM_Task.Name = "MnuViewQM_Task"
        Me.MnuViewQM_Task.Size = New System.Drawing.Size(179, 22)
        Me.MnuViewQM_Task.Tag = "@MNU_TASKS"
        Me.MnuViewQM_Task.Text = "Task"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(145, 6)
        '
        'mnuViewRefresh
        '
        Me.mnuViewRefresh.Image = CType(resources.GetObject("mnuViewRefresh.Image"), System.Drawing.Image)
        Me.mnuViewRefresh.Name = "mnuViewRefresh"
        Me.mnuViewRefresh.Size = New System.Drawing.Size(148, 22)
        Me.mnuViewRefresh.Tag = "@REFRESH&"
        Me.mnuViewRefresh.Text = "&Refresh"
        '
        'HideCodePath
        '
        Me.HideCodePath.Name = "HideCodePath"
        Me.HideCodePath.Size = New System.Drawing.Size(148, 22)
        Me.HideCodePath.Tag = "@CODE_PATH_HIDE"
        Me.HideCodePath.Text = "Hide Code Path"
        '
        'ParentBarOutput
        '
        Me.ParentBarOutput.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuOutputPrint, Me.mnuOutputXL, Me.mnuOutputXml})
        Me.ParentBarOutput.Name = "ParentBarOutput"
        Me.ParentBarOutput.Size = New System.Drawing.Size(53, 20)
        Me.ParentBarOutput.Tag = "@OUTPUT&"
        Me.ParentBarOutput.Text = "Output"
        '
        'mnuOutputPrint
        '
        Me.mnuOutputPrint.Image = CType(resources.GetObject("mnuOutputPrint.Image"), System.Drawing.Image)
        Me.mnuOutputPrint.Name = "mnuOutputPrint"
        Me.mnuOutputPrint.Size = New System.Drawing.Size(99, 22)
        Me.mnuOutputPrint.Tag = "@PRINT&"
        Me.mnuOutputPrint.Text = "&Print"
        '
        'mnuOutputXL
        '
        Me.mnuOutputXL.Name = "mnuOutputXL"
        Me.mnuOutputXL.Size = New System.Drawing.Size(99, 22)
        Me.mnuOutputXL.Tag = "@EXCEL &E"
        Me.mnuOutputXL.Text = "&Excel"
        '
        'mnuOutputXml
        '
        Me.mnuOutputXml.Name = "mnuOutputXml"
        Me.mnuOutputXml.Size = New System.Drawing.Size(99, 22)
        Me.mnuOutputXml.Text = "&XML"
        '
        'ParentBarTools
        '
        Me.ParentBarTools.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuToolsSQLDebug, Me.RunSQLStatementToolStripMenuItem, Me.ShowParamsToolStripMenuItem, Me.ToolStripMenuItemRunSQL})
        Me.ParentBarTools.Name = "ParentBarTools"
        Me.ParentBarTools.Size = New System.Drawing.Size(44, 20)
        Me.ParentBarTools.Tag = "@TOOLS&"
        Me.ParentBarTools.Text = "&Tools"
        '
        'mnuToolsSQLDebug
        '
        Me.mnuToolsSQLDebug.Image = CType(resources.GetObject("mnuToolsSQLDebug.Image"), System.Drawing.Image)
        Me.mnuToolsSQLDebug.Name = "mnuToolsSQLDebug"
        Me.mnuToolsSQLDebug.Size = New System.Drawing.Size(208, 22)
        Me.mnuToolsSQLDebug.Tag = "@DEBUG"
        Me.mnuToolsSQLDebug.Text = "&Debug"
        '
        'RunSQLStatementToolStripMenuItem
        '
        Me.RunSQLStatementToolStripMenuItem.Image = CType(resources.GetObject("RunSQLStatementToolStripMenuItem.Image"), System.Drawing.Image)
        Me.RunSQLStatementToolStripMenuItem.Name = "RunSQLStatementToolStripMenuItem"
        Me.RunSQLStatementToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F5
        Me.RunSQLStatementToolStripMenuItem.Size = New System.Drawing.Size(208, 22)
        Me.RunSQLStatementToolStripMenuItem.Tag = "@SQL_EXEC_QUERY"
        Me.RunSQLStatementToolStripMenuItem.Text = "&Execute Query"
        '
        'ShowParamsToolStripMenuItem
        '
        Me.ShowParamsToolStripMenuItem.Name = "ShowParamsToolStripMenuItem"
        Me.ShowParamsToolStripMenuItem.Size = New System.Drawing.Size(208, 22)
        Me.ShowParamsToolStripMenuItem.Tag = "@XLBM_PARAMS"
        Me.ShowParamsToolStripMenuItem.Text = "Paramaters"
        '
        'ToolStripMenuItemRunSQL
        '
        Me.ToolStripMenuItemRunSQL.Name = "ToolStripMenuItemRunSQL"
        Me.ToolStripMenuItemRunSQL.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.E), System.Windows.Forms.Keys)
        Me.ToolStripMenuItemRunSQL.Size = New System.Drawing.Size(208, 22)
        Me.ToolStripMenuItemRunSQL.Text = "ToolStripMenuItem1"
        Me.ToolStripMenuItemRunSQL.Visible = False
        '
        'WindowToolStripMenuItem
        '
        Me.WindowToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CascadeToolStripMenuItem, Me.HorizontalToolStripMenuItem, Me.VerticalToolStripMenuItem, Me.ToolStripSeparator11})
        Me.WindowToolStripMenuItem.Name = "WindowToolStripMenuItem"
        Me.WindowToolStripMenuItem.Size = New System.Drawing.Size(57, 20)
        Me.WindowToolStripMenuItem.Tag = "@WINDOW&"
        Me.WindowToolStripMenuItem.Text = "Window"
        '
        'CascadeToolStripMenuItem
        '
        Me.CascadeToolStripMenuItem.Name = "CascadeToolStripMenuItem"
        Me.CascadeToolStripMenuItem.Size = New System.Drawing.Size(122, 22)
        Me.CascadeToolStripMenuItem.Tag = "@CASCADE&"
        Me.CascadeToolStripMenuItem.Text = "Cascade"
        '
        'HorizontalToolStripMenuItem
        '
        Me.HorizontalToolStripMenuItem.Name = "HorizontalToolStripMenuItem"
        Me.HorizontalToolStripMenuItem.Size = New System.Drawing.Size(122, 22)
        Me.HorizontalToolStripMenuItem.Tag = "@HORIZONTAL"
        Me.HorizontalToolStripMenuItem.Text = "Horizontal"
        '
        'VerticalToolStripMenuItem
        '
        Me.VerticalToolStripMenuItem.Name = "VerticalToolStripMenuItem"
        Me.VerticalToolStripMenuItem.Size = New System.Drawing.Size(122, 22)
        Me.VerticalToolStripMenuItem.Tag = "@VERTICAL"
        Me.VerticalToolStripMenuItem.Text = "Vertical"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(119, 6)
        Me.ToolStripSeparator11.Tag = "separator"
        '
        'ParentBarHelp
        '
        Me.ParentBarHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ContentsToolStripMenuItem, Me.toolStripSeparator5, Me.mnuHelpAbout})
        Me.ParentBarHelp.Name = "ParentBarHelp"
        Me.ParentBarHelp.Size = New System.Drawing.Size(40, 20)
        Me.ParentBarHelp.Tag = "@MNU_HELP"
        Me.ParentBarHelp.Text = "&Help"
        '
        'ContentsToolStripMenuItem
        '
        Me.ContentsToolStripMenuItem.Enabled = False
        Me.ContentsToolStripMenuItem.Name = "ContentsToolStripMenuItem"
        Me.ContentsToolStripMenuItem.Size = New System.Drawing.Size(118, 22)
        Me.ContentsToolStripMenuItem.Tag = "@MNU_CONTENTS"
        Me.ContentsToolStripMenuItem.Text = "&Contents"
        '
        'toolStripSeparator5
        '
        Me.toolStripSeparator5.Name = "toolStripSeparator5"
        Me.toolStripSeparator5.Size = New System.Drawing.Size(115, 6)
        '
        'mnuHelpAbout
        '
        Me.mnuHelpAbout.Name = "mnuHelpAbout"
        Me.mnuHelpAbout.Size = New System.Drawing.Size(118, 22)
        Me.mnuHelpAbout.Tag = "@BGT_ABOUT&"
        Me.mnuHelpAbout.Text = "&About..."
        '
        'ToolBar
        '
        Me.ToolBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolFileNewQuery, Me.ToolFileOpen, Me.ToolFileSave, Me.ToolStripSeparator6, Me.ToolViewRunSQL, Me.ToolViewRefresh, Me.ToolStripSeparator7, Me.ToolQueryMode, Me.ToolEditUndo, Me.ToolEditRedo, Me.ToolStripSeparator8, Me.ToolEditFind, Me.ToolStripSeparator9, Me.ToolOutputPrint, Me.ToolViewLookupList, Me.ToolSQLDebug, Me.ToolStripSeparator10, Me.ToolEditClear, Me.ToolStripButton1, Me.ToolStripSeparator12})
        Me.ToolBar.Location = New System.Drawing.Point(0, 24)
        Me.ToolBar.Name = "ToolBar"
        Me.ToolBar.Size = New System.Drawing.Size(902, 25)
        Me.ToolBar.TabIndex = 1
        Me.ToolBar.Text = "Toolbar"
        '
        'ToolFileNewQuery
        '
        Me.ToolFileNewQuery.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolFileNewQuery.Image = CType(resources.GetObject("ToolFileNewQuery.Image"), System.Drawing.Image)
        Me.ToolFileNewQuery.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolFileNewQuery.Name = "ToolFileNewQuery"
        Me.ToolFileNewQuery.Size = New System.Drawing.Size(23, 22)
        Me.ToolFileNewQuery.Tag = "@NEW&"
        Me.ToolFileNewQuery.Text = "New Query"
        '
        'ToolFileOpen
        '
        Me.ToolFileOpen.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolFileOpen.Image = CType(resources.GetObject("ToolFileOpen.Image"), System.Drawing.Image)
        Me.ToolFileOpen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolFileOpen.Name = "ToolFileOpen"
        Me.ToolFileOpen.Size = New System.Drawing.Size(23, 22)
        Me.ToolFileOpen.Tag = "@OPEN&"
        Me.ToolFileOpen.Text = "Open"
        '
        'ToolFileSave
        '
        Me.ToolFileSave.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolFileSave.Image = CType(resources.GetObject("ToolFileSave.Image"), System.Drawing.Image)
        Me.ToolFileSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolFileSave.Name = "ToolFileSave"
        Me.ToolFileSave.Size = New System.Drawing.Size(23, 22)
        Me.ToolFileSave.Tag = "@SAVE&"
        Me.ToolFileSave.Text = "Save"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 25)
        '
        'ToolViewRunSQL
        '
        Me.ToolViewRunSQL.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolViewRunSQL.Image = CType(resources.GetObject("ToolViewRunSQL.Image"), System.Drawing.Image)
        Me.ToolViewRunSQL.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolViewRunSQL.Name = "ToolViewRunSQL"
        Me.ToolViewRunSQL.Size = New System.Drawing.Size(23, 22)
        Me.ToolViewRunSQL.Tag = "@SQL_EXEC_QUERY"
        Me.ToolViewRunSQL.Text = "Execute Query"
        '
        'ToolViewRefresh
        '
        Me.ToolViewRefresh.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolViewRefresh.Image = CType(resources.GetObject("ToolViewRefresh.Image"), System.Drawing.Image)
        Me.ToolViewRefresh.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolViewRefresh.Name = "ToolViewRefresh"
        Me.ToolViewRefresh.Size = New System.Drawing.Size(23, 22)
        Me.ToolViewRefresh.Tag = "@REFRESH&"
        Me.ToolViewRefresh.Text = "Refresh"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 25)
        '
        'ToolQueryMode
        '
        Me.ToolQueryMode.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolQueryMode.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuViewQModeAll, Me.mnuViewQModeSummLink, Me.mnuViewQModeSummRpt, Me.mnuViewQModeDataLink, Me.mnuViewQModeDetRpt, Me.mnuViewQModeIncHidTables, Me.mnuViewQModeTask})
        Me.ToolQueryMode.Image = CType(resources.GetObject("ToolQueryMode.Image"), System.Drawing.Image)
        Me.ToolQueryMode.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolQueryMode.Name = "ToolQueryMode"
        Me.ToolQueryMode.Size = New System.Drawing.Size(32, 22)
        Me.ToolQueryMode.Tag = "@MODE"
        Me.ToolQueryMode.Text = "Query Mode"
        '
        'mnuViewQModeAll
        '
        Me.mnuViewQModeAll.Checked = True
        Me.mnuViewQModeAll.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnuViewQModeAll.Name = "mnuViewQModeAll"
        Me.mnuViewQModeAll.Size = New System.Drawing.Size(179, 22)
        Me.mnuViewQModeAll.Tag = "@ALL"
        Me.mnuViewQModeAll.Text = "All"
        '
        'mnuViewQModeSummLink
        '
        Me.mnuViewQModeSummLink.Name = "mnuViewQModeSummLink"
        Me.mnuViewQModeSummLink.Size = New System.Drawing.Size(179, 22)
        Me.mnuViewQModeSummLink.Tag = "@QMOD_SUMLINK&"
        Me.mnuViewQModeSummLink.Text = "Summary Link"
        '
        'mnuViewQModeSummRpt
        '
        Me.mnuViewQModeSummRpt.Name = "mnuViewQModeSummRpt"
        Me.mnuViewQModeSummRpt.Size = New System.Drawing.Size(179, 22)
        Me.mnuViewQModeSummRpt.Tag = "@QMOD_SUMREPT"
        Me.mnuViewQModeSummRpt.Text = "Summary Report"
        '
        'mnuViewQModeDataLink
        '
        Me.mnuViewQModeDataLink.Name = "mnuViewQModeDataLink"
        Me.mnuViewQModeDataLink.Size = New System.Drawing.Size(179, 22)
        Me.mnuViewQModeDataLink.Tag = "@QMOD_DATALINK"
        Me.mnuViewQModeDataLink.Text = "Data Link"
        '
        'mnuViewQModeDetRpt
        '
        Me.mnuViewQModeDetRpt.Name = "mnuViewQModeDetRpt"
        Me.mnuViewQModeDetRpt.Size = New System.Drawing.Size(179, 22)
        Me.mnuViewQModeDetRpt.Tag = "@QMOD_DETRPT"
        Me.mnuViewQModeDetRpt.Text = "Detail Report"
        '
        'mnuViewQModeIncHidTables
        '
        Me.mnuViewQModeIncHidTables.Name = "mnuViewQModeIncHidTables"
        Me.mnuViewQModeIncHidTables.Size = New System.Drawing.Size(179, 22)
        Me.mnuViewQModeIncHidTables.Tag = "@TALBES_HIDDEN"
        Me.mnuViewQModeIncHidTables.Text = "Include Hidden Tables"
        '
        'mnuViewQModeTask
        '
        Me.mnuViewQModeTask.Name = "mnuViewQModeTask"
        Me.mnuViewQModeTask.Size = New System.Drawing.Size(179, 22)
        Me.mnuViewQModeTask.Tag = "@MNU_TASKS"
        Me.mnuViewQModeTask.Text = "Task"
        '
        'ToolEditUndo
        '
        Me.ToolEditUndo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolEditUndo.Image = CType(resources.GetObject("ToolEditUndo.Image"), System.Drawing.Image)
        Me.ToolEditUndo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolEditUndo.Name = "ToolEditUndo"
        Me.ToolEditUndo.Size = New System.Drawing.Size(23, 22)
        Me.ToolEditUndo.Tag = "@UNDO &U"
        Me.ToolEditUndo.Text = "Undo"
        '
        'ToolEditRedo
        '
        Me.ToolEditRedo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolEditRedo.Image = CType(resources.GetObject("ToolEditRedo.Image"), System.Drawing.Image)
        Me.ToolEditRedo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolEditRedo.Name = "ToolEditRedo"
        Me.ToolEditRedo.Size = New System.Drawing.Size(23, 22)
        Me.ToolEditRedo.Tag = "@REDO &R"
        Me.ToolEditRedo.Text = "Redo"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(6, 25)
        '
        'ToolEditFind
        '
        Me.ToolEditFind.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolEditFind.Image = CType(resources.GetObject("ToolEditFind.Image"), System.Drawing.Image)
        Me.ToolEditFind.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolEditFind.Name = "ToolEditFind"
        Me.ToolEditFind.Size = New System.Drawing.Size(23, 22)
        Me.ToolEditFind.Tag = "@FIND&"
        Me.ToolEditFind.Text = "Find"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(6, 25)
        '
        'ToolOutputPrint
        '
        Me.ToolOutputPrint.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolOutputPrint.Image = CType(resources.GetObject("ToolOutputPrint.Image"), System.Drawing.Image)
        Me.ToolOutputPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolOutputPrint.Name = "ToolOutputPrint"
        Me.ToolOutputPrint.Size = New System.Drawing.Size(23, 22)
        Me.ToolOutputPrint.Tag = "@PRINT&"
        Me.ToolOutputPrint.Text = "Print"
        '
        'ToolViewLookupList
        '
        Me.ToolViewLookupList.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolViewLookupList.Image = CType(resources.GetObject("ToolViewLookupList.Image"), System.Drawing.Image)
        Me.ToolViewLookupList.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolViewLookupList.Name = "ToolViewLookupList"
        Me.ToolViewLookupList.Size = New System.Drawing.Size(23, 22)
        Me.ToolViewLookupList.Tag = "@LOOKUPLIST"
        Me.ToolViewLookupList.Text = "Lookup List"
        '
        'ToolSQLDebug
        '
        Me.ToolSQLDebug.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolSQLDebug.Image = CType(resources.GetObject("ToolSQLDebug.Image"), System.Drawing.Image)
        Me.ToolSQLDebug.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolSQLDebug.Name = "ToolSQLDebug"
        Me.ToolSQLDebug.Size = New System.Drawing.Size(23, 22)
        Me.ToolSQLDebug.Tag = "@DEBUG"
        Me.ToolSQLDebug.Text = "Debug"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(6, 25)
        '
        'ToolEditClear
        '
        Me.ToolEditClear.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolEditClear.Image = CType(resources.GetObject("ToolEditClear.Image"), System.Drawing.Image)
        Me.ToolEditClear.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolEditClear.Name = "ToolEditClear"
        Me.ToolEditClear.Size = New System.Drawing.Size(23, 22)
        Me.ToolEditClear.Tag = "@CLEAR& &r"
        Me.ToolEditClear.Text = "Clear SQL Text"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton1.Text = "Display Classic Query Window"
        Me.ToolStripButton1.Visible = False
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(6, 25)
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'StatusBarAdv
        '
        Me.StatusBarAdv.Location = New System.Drawing.Point(0, 710)
        Me.StatusBarAdv.Name = "StatusBarAdv"
        Me.StatusBarAdv.Size = New System.Drawing.Size(902, 22)
        Me.StatusBarAdv.TabIndex = 3
        Me.StatusBarAdv.Text = "StatusStrip1"
        '
        'DockLayoutManager1
        '
        Me.DockLayoutManager1.Initialize(Me, Nothing)
        '
        'toolstripNonAppMode
        '
        Me.toolstripNonAppMode.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.toolstripNonAppMode.Location = New System.Drawing.Point(0, 685)
        Me.toolstripNonAppMode.Name = "toolstripNonAppMode"
        Me.toolstripNonAppMode.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.toolstripNonAppMode.Size = New System.Drawing.Size(902, 25)
        Me.toolstripNonAppMode.TabIndex = 5
        Me.toolstripNonAppMode.Text = "ToolStripNonAppMode"
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(603, 687)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(149, 23)
        Me.btnOK.TabIndex = 6
        Me.btnOK.Text = "&OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Location = New System.Drawing.Point(758, 687)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(144, 23)
        Me.btnCancel.TabIndex = 7
        Me.btnCancel.Text = "&Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'frmMain
        '
        Me.ClientSize = New System.Drawing.Size(902, 732)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.toolstripNonAppMode)
        Me.Controls.Add(Me.StatusBarAdv)
        Me.Controls.Add(Me.ToolBar)
        Me.Controls.Add(Me.MainMenu)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.MainMenu
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Tag = "@SERDUCT"
        Me.Text = "Serduct SQL"
        Me.MainMenu.ResumeLayout(False)
        Me.MainMenu.PerformLayout()
        Me.ToolBar.ResumeLayout(False)
        Me.ToolBar.PerformLayout()
        CType(Me.DockLayoutManager1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MainMenu As System.Windows.Forms.MenuStrip
    Friend WithEvents ParentBarFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileNewQuery As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileOpen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuFileSave As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileSaveAs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuFileExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ParentBarEdit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UndoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RedoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuEditFind As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEditClear As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ParentBarHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContentsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuHelpAbout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolBar As System.Windows.Forms.ToolStrip
    Friend WithEvents ParentBarView As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ParentBarOutput As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ParentBarTools As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuToolsSQLDebug As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewLookupList As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewRefresh As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOutputPrint As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOutputXL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOutputXml As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolFileNewQuery As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolFileOpen As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolFileSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolViewRunSQL As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolViewRefresh As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolQueryMode As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents ToolEditUndo As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolEditRedo As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolEditFind As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolOutputPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolViewLookupList As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolSQLDebug As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolEditClear As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuViewQModeAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewQModeSummLink As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewQModeSummRpt As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewQModeDataLink As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewQModeDetRpt As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewQModeTask As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewQModeIncHidTables As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents StatusBarAdv As System.Windows.Forms.StatusStrip
    Friend WithEvents RunSQLStatementToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DockLayoutManager1 As Xceed.DockingWindows.DockLayoutManager
    Friend WithEvents mnuEditFindNext As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewQueryMode As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuViewQM_All As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuViewQM_SummLink As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuViewQM_SummRpt As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuViewQM_DataLink As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuViewQM_DetRpt As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuViewQM_Task As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuViewQM_HiddTables As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents WindowToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CascadeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HorizontalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VerticalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents HideCodePath As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemRunSQL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowParamsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents toolstripNonAppMode As System.Windows.Forms.ToolStrip
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
End Class
