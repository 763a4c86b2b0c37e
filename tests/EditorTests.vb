' Query windows: new, open, save, execute, parameters, debug, edit, find, Window menu,
' classic window.
Imports System.IO
Imports Agora.Serduct.SQL

''' <summary>
''' Drives the query windows through the main window's menus and toolbar buttons, starting each test
''' with StartProgram and checking the editor text, result grid, Window menu and what answered
''' dialogs displayed. A Dialogs instance queues the file names, parameter values and search text
''' that modal dialogs ask for, and records each dialog's content so checks can read Seen or
''' SeenText. Editor, GridText and WindowMenu turn the active MDI child and the menu into plain
''' strings, so each check is a string comparison whose failure message carries the actual value.
''' </summary>
Public Class EditorTests

    ''' <summary>
    ''' Expects the active MDI child to be a frmSQLEditor; the cast throws if another kind of window
    ''' is active.
    ''' </summary>
    Private Shared Function Editor(ByVal main As frmMain) As UCSQLEditor
        Return CType(main.ActiveMdiChild, frmSQLEditor).UcsqlEditor1
    End Function

    Private Shared Function GridText(ByVal editor As UCSQLEditor) As String
        ' Rows are joined by semicolons and cells by commas, each value through Convert.ToString
        ' so an empty cell adds nothing; two rows of two cells give "100,40;101,75".
        Return String.Join(";", editor.FpSpread1.Rows.Cast(Of DataGridViewRow).Select(Function(r) String.Join(",", r.Cells.Cast(Of DataGridViewCell).Select(Function(c) Convert.ToString(c.Value)))))
    End Function

    Private Shared Function WindowMenu(ByVal main As frmMain) As String
        ' Only items whose Tag begins with "sqlfrm" are query windows, so fixed entries such as
        ' the tiling commands stay out; the checked item gets a trailing asterisk, e.g. "Untitled
        ' - 1;Untitled - 2*".
        Return String.Join(";", main.WindowToolStripMenuItem.DropDownItems.OfType(Of ToolStripMenuItem).Where(Function(i) CStr(i.Tag).StartsWith("sqlfrm")).Select(Function(i) i.Text & IIf(i.Checked, "*", "")))
    End Function

    Public Sub NewNumbersTheUntitledWindowsAndTheWindowMenuListsThem()
        Dim main As frmMain = StartProgram("LocalClient")
        main.mnuFileNewQuery.PerformClick()
        main.ToolFileNewQuery.PerformClick()
        ' StartProgram already opened Untitled - 1, so the menu item and the toolbar button make
        ' two more, and the newest is active.
        Check(main.ActiveMdiChild.Text = "Untitled - 3", main.ActiveMdiChild.Text)
        Check(WindowMenu(main) = "Untitled - 1;Untitled - 2;Untitled - 3*", WindowMenu(main))
        main.WindowToolStripMenuItem.DropDownItems.OfType(Of ToolStripMenuItem).First(Function(i) i.Text = "Untitled - 1").PerformClick()
        Check(main.ActiveMdiChild.Text = "Untitled - 1", "choosing a window activates it: " & main.ActiveMdiChild.Text)
        Check(WindowMenu(main).StartsWith("Untitled - 1*"), "and checks it: " & WindowMenu(main))
        main.VerticalToolStripMenuItem.PerformClick()
        ' Tiling is judged by every child being in Normal state and the first two having different
        ' Left positions.
        Check(main.MdiChildren.All(Function(f) f.WindowState = FormWindowState.Normal) AndAlso main.MdiChildren(0).Left <> main.MdiChildren(1).Left, "tiled side by side")
    End Sub

    Public Sub OpenSaveAndSaveAsReadAndWriteTheEditorsFile()
        Dim main As frmMain = StartProgram("LocalClient")
        ' A new folder per run under the temp path keeps file names from meeting files left by
        ' earlier runs.
        Dim folder As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString())
        Directory.CreateDirectory(folder)
        Dim file As String = Path.Combine(folder, "orders.sql")
        IO.File.WriteAllText(file, "SELECT * FROM ORDERS")
        ' The queued path answers the open-file dialog; ending the Using block disposes the
        ' Dialogs and stops its timer before later dialogs appear.
        Using New Dialogs(file)
            main.mnuFileOpen.PerformClick()
        End Using
        Check(main.ActiveMdiChild.Text = file AndAlso Editor(main).RichTextBox1.Text = "SELECT * FROM ORDERS", "opened in a new window titled with its path")
        ' The startup Untitled - 1 and the opened file make two children, with the file last in
        ' the Window menu and checked.
        Check(main.MdiChildren.Length = 2 AndAlso WindowMenu(main).EndsWith(file & "*"), WindowMenu(main))
        Editor(main).RichTextBox1.Text = "SELECT 1"
        ' Save on a window titled with a path writes there without asking, so no Dialogs is
        ' needed.
        main.mnuFileSave.PerformClick()
        Check(IO.File.ReadAllText(file) = "SELECT 1", "saved to the path in its title")
        ' FileShare.None on lock makes both the save and the open fail; the queued path answers
        ' the open dialog, and each failure's message box is expected to name the file.
        Using lock As New FileStream(file, FileMode.Open, FileAccess.Read, FileShare.None), dialogs As New Dialogs(file)
            main.mnuFileSave.PerformClick()
            main.mnuFileOpen.PerformClick()
            Check(dialogs.Seen.Where(Function(s) s.StartsWith("Serduct Sql") AndAlso s.Contains(file)).Count() = 2 AndAlso main.ActiveMdiChild.Text <> file, "a locked file: save and open say so, no window titled with it: " & dialogs.SeenText)
        End Using
        ' The new window is Untitled - 2, since the opened file's window took a path title rather
        ' than a number.
        main.mnuFileNewQuery.PerformClick()
        Editor(main).RichTextBox1.Text = "SELECT 2"
        Dim copy As String = Path.Combine(folder, "copy.sql"), other As String = Path.Combine(folder, "other.sql")
        ' Answers are used in order: copy for the dialog that Save shows for an untitled window,
        ' other for Save As.
        Using dialogs As New Dialogs(copy, other)
            main.mnuFileSave.PerformClick()
            ' Answer records the dialog's description first and then the file name box text, so
            ' Seen(1) is the name the dialog proposed.
            Check(dialogs.Seen(1) = "Untitled - 2.sql", "an untitled window is saved as: proposes the title + .sql: " & dialogs.SeenText)
            Check(IO.File.ReadAllText(copy) = "SELECT 2" AndAlso main.ActiveMdiChild.Text = copy, "written, and the title is its path")
            ' Save As asks for a name even though the window is now titled with copy.
            main.mnuFileSaveAs.PerformClick()
        End Using
        Check(IO.File.ReadAllText(other) = "SELECT 2" AndAlso main.ActiveMdiChild.Text = other, "Save As writes another file")
    End Sub

    Public Sub ExecuteShowsEachWindowsRowsAndAnEngineErrorKeepsTheGrid()
        Dim main As frmMain = StartProgram("LocalClient")
        Dim first As UCSQLEditor = Editor(main)
        ' setsql writes into the active editor; first keeps the earlier editor so its grid can be
        ' read after another window becomes active.
        main.setsql("SELECT ITEM_ID, QTY FROM ITEM")
        main.ToolViewRunSQL.PerformClick()
        main.mnuFileNewQuery.PerformClick()
        main.setsql("SELECT NAME FROM CUSTOMER WHERE REGION = 'S'")
        main.RunSQLStatementToolStripMenuItem.PerformClick()
        ' Each window keeps its own rows: the first still holds the ITEM rows after the second ran
        ' its query.
        Check(GridText(first) = "100,40;101,75" AndAlso first.FpSpread1.Columns(1).HeaderText = "QTY", "first window's rows: " & GridText(first))
        Check(GridText(Editor(main)) = "Brill", "second window's rows: " & GridText(Editor(main)))
        main.setsql("SELECT * FROM NOWHERE")
        ' A Dialogs with no answers still clicks the error message box's first button, so the run
        ' does not block.
        Using dialogs As New Dialogs()
            main.ToolViewRunSQL.PerformClick()
            Check(dialogs.SeenText.Contains("no such table: NOWHERE"), "the engine's message: " & dialogs.SeenText)
        End Using
        ' After the engine error the grid keeps the previous query's row and the main menu and
        ' toolbar are enabled again.
        Check(GridText(Editor(main)) = "Brill" AndAlso main.MainMenu.Enabled AndAlso main.ToolBar.Enabled, "grid kept, menus enabled")
    End Sub

    Public Sub ParametersAreAskedAndBoundAndDebugShowsWhatIsSent()
        Dim main As frmMain = StartProgram("LocalClient")
        main.setsql("SELECT ORDER_ID FROM ORDERS WHERE CUST_ID = @cust AND AMOUNT > @min")
        ' Turns on parameter prompting; the same click further down turns it off.
        main.ShowParamsToolStripMenuItem.PerformClick()
        main.ToolSQLDebug.PerformClick()
        Check(main.mnuToolsSQLDebug.Checked AndAlso main.ToolSQLDebug.Checked, "debug menu and toolbar alike")
        ' One answer per parameter in order of appearance, 1 for @cust and 20 for @min; the debug
        ' message then lists them as "name = value" lines separated by CrLf.
        Using dialogs As New Dialogs("1", "20")
            main.ToolViewRunSQL.PerformClick()
            Check(dialogs.SeenText.Contains("Value for @cust:") AndAlso dialogs.SeenText.Contains("@cust = 1" & vbCrLf & "@min = 20"), dialogs.SeenText)
        End Using
        ' A single row 10 means the values were bound to @cust and @min.
        Check(GridText(Editor(main)) = "10", "bound as parameters: " & GridText(Editor(main)))
        main.ShowParamsToolStripMenuItem.PerformClick()
        main.setsql("SELECT ORDER_ID FROM ORDERS WHERE CUST_ID = 2")
        Using dialogs As New Dialogs()
            main.ToolViewRunSQL.PerformClick()
            Check(Not dialogs.SeenText.Contains("Value for"), "unchecked: nothing asked")
        End Using
        Check(GridText(Editor(main)) = "11", "the SQL runs as it is")
    End Sub

    Public Sub UndoRedoAndClearActOnTheActiveEditor()
        Dim main As frmMain = StartProgram("LocalClient")
        Dim rtb As RichTextBox = Editor(main).RichTextBox1
        ' Inserted through SelectedText so the insertion is the step that Undo reverses.
        rtb.SelectedText = "SELECT 1"
        main.UndoToolStripMenuItem.PerformClick()
        Check(rtb.Text = "", "undone: " & rtb.Text)
        main.ToolEditRedo.PerformClick()
        Check(rtb.Text = "SELECT 1", "redone: " & rtb.Text)
        main.mnuEditClear.PerformClick()
        Check(rtb.Text = "", "cleared")
    End Sub

    Public Sub FindSelectsTheNextMatchGoesRoundAndSaysWhenNotFound()
        Dim main As frmMain = StartProgram("LocalClient")
        Dim rtb As RichTextBox = Editor(main).RichTextBox1
        main.setsql("select a from t where a in (select a from u)")
        ' "FROM" answers the first find dialog and "zzz" the second; the match ignores case, since
        ' the text is lowercase.
        Using dialogs As New Dialogs("FROM", "zzz")
            main.mnuEditFind.PerformClick()
            ' In "select a from t where a in (select a from u)" the first "from" starts at index 9
            ' and is four characters long.
            Check(rtb.SelectionStart = 9 AndAlso rtb.SelectionLength = 4, "first match selected")
            main.mnuEditFindNext.PerformClick()
            ' The second "from" starts at 37: "select a from t where a in (" is 28 characters,
            ' then "select a " adds 9.
            Check(rtb.SelectionStart = 37, "F3: the next one: " & rtb.SelectionStart)
            ' From the last match the search wraps to the start, back to 9; FindNext opens no
            ' dialog, so "zzz" stays queued.
            main.mnuEditFindNext.PerformClick()
            Check(rtb.SelectionStart = 9, "round to the first")
            main.ToolEditFind.PerformClick()
            ' A failed search shows a message quoting the text and leaves the earlier selection at
            ' 9.
            Check(dialogs.SeenText.Contains("""zzz"" was not found.") AndAlso rtb.SelectionStart = 9, dialogs.SeenText)
        End Using
    End Sub

    Public Sub TheClassicQueryWindowRunsItsQueryOverTheSameConnection()
        Dim main As frmMain = StartProgram("LocalClient")
        main.ToolStripButton1.PerformClick()
        ' The classic window is a top-level form, so it is the frmSQLEditor whose MdiParent is
        ' Nothing.
        Dim classic As frmSQLEditor = Application.OpenForms.OfType(Of frmSQLEditor).First(Function(f) f.MdiParent Is Nothing)
        Check(classic.Text = "Classic Query" AndAlso classic.Visible, "a window of its own")
        classic.UcsqlEditor1.RichTextBox1.Text = "SELECT COUNT(*) FROM CUSTOMER"
        ' The first item of its own ToolStrip runs its query; three customers give the single cell
        ' 3.
        classic.Controls.OfType(Of ToolStrip).First().Items(0).PerformClick()
        Check(GridText(classic.UcsqlEditor1) = "3", "its query ran: " & GridText(classic.UcsqlEditor1))
    End Sub

End Class
