' Main MDI window of a SQL query tool that runs either standalone ("app mode", with its own login
' and shutdown) or embedded in a host. The host logs on through AgoraLogon, reads the query with
' getSQLStr and is answered through OK and Cancel. Nearly all state lives in one shared clsCommon
' object, which is handed to the login, about and editor forms and whose events reach this form
' through CommonEvents. Menu and toolbar clicks either call clsCommon directly or pass a command
' string to MainMenuItemClick, which acts on the rich-text editor and spread grid that
' GetActiveCtrl finds in the active editor window. On load the form logs on if needed, fills the
' product list, docks the product and property panes and opens the first untitled editor.
#Region " Imports "

Imports Agora.Serduct.SQL
Imports Xceed.DockingWindows
Imports Agora.Gateway

#End Region

Partial Public Class frmMain

#Region " Declarations "

    ''' <summary>
    ''' Shared object that holds query mode, SQL text, pane settings and the active editor's
    ''' controls. The same instance is handed to the login dialog below and wired to CommonEvents in
    ''' the constructor.
    ''' </summary>
    Dim clsCommon As clsCommon = New clsCommon
    ''' <summary>
    ''' Built at construction with the shared object; StartConnection shows it, and Load calls that
    ''' only in app mode.
    ''' </summary>
    Dim LoginForm As Agora.Serduct.Application.frmLogin = New Agora.Serduct.Application.frmLogin(clsCommon)
    ''' <summary>
    ''' Title of the last numbered untitled editor, such as "&lt;text&gt; - 3". It stays empty until
    ''' the first editor opens, and the next number is read from it.
    ''' </summary>
    Dim LastUntitledTitle As String
    ''' <summary>
    ''' Passed in by the host; when not empty and not in app mode, Load hands it to
    ''' GetProductListNEW.
    ''' </summary>
    Dim SerductCode As String
    ''' <summary>
    ''' True for standalone use. It decides between closing and hiding, whether login runs at load,
    ''' and which toolbars and OK/Cancel buttons show.
    ''' </summary>
    Public IsAppMode As Boolean
    ''' <summary>
    ''' Set to True each time the form is hidden instead of closed, and cleared by UnHideForm; the
    ''' host reads it through pHideForm.
    ''' </summary>
    Private HideForm As Boolean = False
    ''' <summary>
    ''' Replaced by the constructor's clsAppx argument, so it is Nothing unless the host passes one.
    ''' Only the OK and Cancel handlers use it, and those buttons are hidden in app mode.
    ''' </summary>
    Private clsApp As clsSerductSQLApp = New clsSerductSQLApp
    ''' <summary>
    ''' Declared WithEvents so the QueryModeTypeChange, CodePathChange and ShowParamsChange handlers
    ''' below run when the shared object raises them.
    ''' </summary>
    Private WithEvents CommonEvents As Agora.Serduct.SQL.clsCommon

#End Region

#Region " Constructor & Destructor "

    ''' <summary>
    ''' All parameters are optional, so a bare New() gives a standalone form with no product code
    ''' and no host object.
    ''' </summary>
    Public Sub New(Optional ByVal IsAppModeparam As Boolean = True, Optional ByVal serdcode As String = "", Optional ByVal clsAppx As Object = Nothing)
        MyBase.New()
        SerductCode = serdcode

        clsApp = clsAppx


        If IsAppModeparam = False Then
            IsAppMode = False
        Else
            IsAppMode = True
        End If

        Xceed.DockingWindows.Licenser.LicenseKey = "YOUR-XCEED-LICENSE-KEY"

        InitializeComponent()

        ' Pointing CommonEvents at the same instance as clsCommon is what connects that object's
        ' events to this form's handlers; before this line none of them fire.
        CommonEvents = clsCommon
    End Sub

#End Region

#Region " Startup Functions "

    ''' <summary>
    ''' Returns False when the login dialog is cancelled, the logon fails or either throws (the
    ''' error is shown); frmMain_Load then disposes the form.
    ''' </summary>
    Public Function StartConnection() As Boolean

        Try
            ' The result starts True and is set False on each failure path before leaving.
            StartConnection = True

            If LoginForm.ShowDialog = Windows.Forms.DialogResult.Cancel Then
                StartConnection = False
                Exit Function
            End If

            ' Runs only after the dialog was accepted. It logs on with False and two empty
            ' strings, unlike the host overload below, which passes True with a user id and
            ' password.
            If Not clsCommon.AgoraLogon(False, "", "") Then
                StartConnection = False
                Exit Function
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Serduct SQL")
            StartConnection = False
        End Try

    End Function

#End Region



    ''' <summary>
    ''' Print is reached from both the menu and the toolbar; like the other output items, it only
    ''' names a command for MainMenuItemClick.
    ''' </summary>
    Private Sub mnuOutputPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOutputPrint.Click, ToolOutputPrint.Click

        MainMenuItemClick("FP_PRINT")

    End Sub

    Private Sub mnuOutputXL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOutputXL.Click

        MainMenuItemClick("FP_XL_EXPORT")

    End Sub


    ''' <summary>
    ''' Each call opens another editor window and advances the untitled counter kept in
    ''' LastUntitledTitle.
    ''' </summary>
    Private Sub mnuFileNewQuery_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileNewQuery.Click, ToolFileNewQuery.Click

        DisplaySQLEditorForm()

    End Sub

    ''' <summary>
    ''' Open, Save and Save As all go through MainMenuItemClick, which also rebuilds the Window menu
    ''' so a new title shows there.
    ''' </summary>
    Private Sub mnuFileOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileOpen.Click, ToolFileOpen.Click
        MainMenuItemClick("EDITCTRL_OPEN")
    End Sub

    Private Sub mnuFileSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileSave.Click, ToolFileSave.Click

        MainMenuItemClick("EDITCTRL_SAVE")

    End Sub

    Private Sub mnuFileSaveAs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileSaveAs.Click
        MainMenuItemClick("EDITCTRL_SAVEAS")
    End Sub

    ''' <summary>
    ''' In app mode the form closes. Embedded, it is only hidden and stays alive, so the host can
    ''' still read the SQL text or show it again with UnHideForm.
    ''' </summary>
    Private Sub mnuFileExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileExit.Click

        If IsAppMode Then
            Close()
        Else
            HideForm = True
            Me.Hide()
        End If


    End Sub

    Private Sub mnuEditFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditFind.Click, ToolEditFind.Click

        clsCommon.FindTextNEW()

    End Sub

    ''' <summary>
    ''' Each query-mode handler also reaches RefreshTreeNEW by clicking this item through
    ''' PerformClick, so there is one refresh path.
    ''' </summary>
    Private Sub mnuViewRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuViewRefresh.Click, ToolViewRefresh.Click

        clsCommon.RefreshTreeNEW()

    End Sub

    Private Sub mnuOutputXml_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOutputXml.Click
        MainMenuItemClick("FP_XML_EXPORT")

    End Sub

#Region " Custom Menu Click Functions "
    ''' <summary>
    ''' Command dispatcher: ItemType names the action, and an empty or unknown name does nothing.
    ''' Under On Error Resume Next a failing line is skipped and execution goes on, so each save
    ''' checks Err.Number right after and reports Err.Description itself.
    ''' </summary>
    Public Sub MainMenuItemClick(Optional ByVal ItemType As String = "")

        On Error Resume Next

        Dim fp As FarPoint.Win.Spread.FpSpread
        Dim rtb As RichTextBox

        ' The editor and grid are looked up only when the shared object holds an editor's
        ' controls. Otherwise rtb and fp stay Nothing, and a command that uses them fails silently
        ' under Resume Next.
        If Not clsCommon.pSQLEditorFormControls Is Nothing Then
            rtb = Me.GetActiveCtrl("editcontrol")
            fp = Me.GetActiveCtrl("fpspread")
        End If

        Select Case ItemType

            Case "EDITCTRL_OPEN"
                With OpenFileDialog1
                    .Filter = "Serduct Sql (*.*)|*.*"
                    If OpenFileDialog1.ShowDialog(Me) = DialogResult.OK Then
                        If Not .CheckPathExists Then
                            MsgBox(clsCommon.poAgora.Culture.TransMes("@BGT_ERR6", .FileName), MsgBoxStyle.Exclamation, "Serduct Sql")
                            Exit Sub
                        End If
                        ' Opens a new editor without taking a new untitled number, because its
                        ' title is replaced by the file name below; only when no window was ever
                        ' numbered does it still become "- 1". rtb is then fetched again so the
                        ' file goes into the window just opened rather than the one found on
                        ' entry.
                        DisplaySQLEditorForm(True)
                        rtb = Me.GetActiveCtrl("editcontrol")
                        rtb.LoadFile(.FileName, RichTextBoxStreamType.PlainText)
                        ' A file that could not be read is reported, and the title is left alone.
                        If Err.Number <> 0 Then MsgBox(Err.Description, MsgBoxStyle.Exclamation, "Serduct Sql") : Err.Clear() : Exit Sub
                        ' The full path as title is what later lets Save write without a dialog.
                        clsCommon.pSQLEditorForm.Text = .FileName
                    End If
                End With
                ' Rebuilt even when the dialog was cancelled.
                RecreateWindowMenu()

            ' Save shows no dialog for a window opened from disk or saved before: the file name
            ' comes from its title, which is then the full path. An untitled window is saved as.
            Case "EDITCTRL_SAVE"
                ' Worked example: a title "C:\q\a.sql" is rooted and is saved in place, while
                ' "<untitled text> - 2" is not, so it goes to Save As and this call ends.
                If Not IO.Path.IsPathRooted(clsCommon.pSQLEditorForm.Text) Then
                    MainMenuItemClick("EDITCTRL_SAVEAS")
                    Exit Sub
                End If
                With SaveFileDialog1
                    ' No dialog is shown for Save; FileName is only set so the same dialog
                    ' properties are used as in Save As.
                    .FileName = clsCommon.pSQLEditorForm.Text
                    .Filter = "Serduct Sql (*.sql)|*.sql"
                    If Not .CheckPathExists Then
                        MsgBox(clsCommon.poAgora.Culture.TransMes("@BGT_ERR6", .FileName), MsgBoxStyle.Exclamation, "Serduct Sql")
                        Exit Sub
                    End If
                    If .CheckFileExists Then
                        If MsgBox(clsCommon.poAgora.Culture.TransMes("@FILE_EXISTS_OW", .FileName), MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Serduct Sql") = MsgBoxResult.Yes Then
                            rtb.SaveFile(.FileName)
                            If Err.Number <> 0 Then MsgBox(Err.Description, MsgBoxStyle.Exclamation, "Serduct Sql") : Err.Clear() : Exit Sub
                            clsCommon.pSQLEditorForm.Text = .FileName
                        End If
                    Else
                        rtb.SaveFile(.FileName, RichTextBoxStreamType.PlainText)
                        If Err.Number <> 0 Then MsgBox(Err.Description, MsgBoxStyle.Exclamation, "Serduct Sql") : Err.Clear() : Exit Sub
                        clsCommon.pSQLEditorForm.Text = .FileName
                    End If
                End With
                RecreateWindowMenu()

            Case "EDITCTRL_SAVEAS"
                With SaveFileDialog1
                    ' ChangeExtension turns "C:\q\a.txt" into "C:\q\a.sql", and an untitled
                    ' "<text> - 2" into "<text> - 2.sql", as the suggested name.
                    .FileName = IO.Path.ChangeExtension(clsCommon.pSQLEditorForm.Text, ".sql")
                    .Filter = "Serduct Sql (*.sql)|*.sql"
                    ' Unlike Save, the dialog is shown here. Cancel leaves the file and title
                    ' untouched, but the Window menu is still rebuilt after the block.
                    If SaveFileDialog1.ShowDialog(Me) = DialogResult.OK Then
                        If Not .CheckPathExists Then
                            MsgBox(clsCommon.poAgora.Culture.TransMes("@BGT_ERR6", .FileName), MsgBoxStyle.Exclamation, "Serduct Sql")
                            Exit Sub
                        End If
                        If .CheckFileExists Then
                            If MsgBox(clsCommon.poAgora.Culture.TransMes("@FILE_EXISTS_OW", .FileName), MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Serduct Sql") = MsgBoxResult.Yes Then
                                rtb.SaveFile(.FileName)
                                If Err.Number <> 0 Then MsgBox(Err.Description, MsgBoxStyle.Exclamation, "Serduct Sql") : Err.Clear() : Exit Sub
                                clsCommon.pSQLEditorForm.Text = .FileName
                            End If
                        Else
                            rtb.SaveFile(.FileName, RichTextBoxStreamType.PlainText)
                            If Err.Number <> 0 Then MsgBox(Err.Description, MsgBoxStyle.Exclamation, "Serduct Sql") : Err.Clear() : Exit Sub
                            clsCommon.pSQLEditorForm.Text = .FileName
                        End If
                    End If
                End With
                RecreateWindowMenu()

            ' This and the grid and editor commands below have no error check; a failure is
            ' skipped silently under Resume Next.
            Case "FP_PRINT"
                fp.PrintSheet(-1)

            Case "EDITCTRL_UNDO"
                rtb.Undo()

            Case "EDITCTRL_REDO"
                rtb.Redo()

            Case "EDITCTRL_CLEAR"
                rtb.Clear()

            Case "FP_COPY"
                fp.ActiveSheet.ClipboardCopy()

            Case "FP_XL_EXPORT"
                With SaveFileDialog1
                    ' The extension is appended to the whole title, so "C:\q\a.sql" becomes
                    ' "C:\q\a.sql.xls". The XML and HTML exports below build their names the same
                    ' way.
                    .FileName = clsCommon.pSQLEditorForm.Text & ".xls"
                    .Filter = "Excel (*.xls)|*.xls"
                    If SaveFileDialog1.ShowDialog(Me) = DialogResult.OK Then
                        If Not .CheckPathExists Then
                            MsgBox(clsCommon.poAgora.Culture.TransMes("@BGT_ERR6", .FileName), MsgBoxStyle.Exclamation, "Serduct Sql")
                            Exit Sub
                        End If
                        If .CheckFileExists Then
                            If MsgBox(clsCommon.poAgora.Culture.TransMes("@FILE_EXISTS_OW", .FileName), MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Serduct Sql") = MsgBoxResult.Yes Then
                                fp.SaveExcel(.FileName, FarPoint.Excel.ExcelSaveFlags.SaveAsFiltered)
                            End If
                        Else
                            fp.SaveExcel(.FileName, FarPoint.Excel.ExcelSaveFlags.SaveAsFiltered)
                            ' Under Resume Next a failed save leaves Err.Number set, and 5 is
                            ' reported as the file already being open. Err is then cleared; any
                            ' other error is reported below with its own description.
                            If Err.Number = 5 Then
                                MsgBox(clsCommon.poAgora.Culture.TransMes("@ALREADY_OPEN", .FileName), MsgBoxStyle.Exclamation, "Serduct SQL")
                                Err.Clear()
                            End If
                        End If
                        ' Reached from both branches. Errors from the overwrite branch, which has
                        ' no check for 5, are reported here with their own text.
                        If Err.Number <> 0 Then MsgBox(Err.Description, MsgBoxStyle.Exclamation, "Serduct SQL") : Err.Clear()
                    End If
                End With

            ' Same steps as the Excel export, but the whole spread is written with fp.Save.
            Case "FP_XML_EXPORT"
                With SaveFileDialog1
                    .FileName = clsCommon.pSQLEditorForm.Text & ".xml"
                    .Filter = "Excel (*.xml)|*.xml"
                    If SaveFileDialog1.ShowDialog(Me) = DialogResult.OK Then
                        If Not .CheckPathExists Then
                            MsgBox(clsCommon.poAgora.Culture.TransMes("@BGT_ERR6", .FileName), MsgBoxStyle.Exclamation, "Serduct Sql")
                            Exit Sub
                        End If
                        If .CheckFileExists Then
                            If MsgBox(clsCommon.poAgora.Culture.TransMes("@FILE_EXISTS_OW", .FileName), MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Serduct Sql") = MsgBoxResult.Yes Then
                                fp.Save(.FileName, True)
                            End If
                        Else
                            fp.Save(.FileName, True)
                            If Err.Number = 5 Then
                                MsgBox(clsCommon.poAgora.Culture.TransMes("@ALREADY_OPEN", .FileName), MsgBoxStyle.Exclamation, "Serduct SQL")
                                Err.Clear()
                            End If
                        End If
                        If Err.Number <> 0 Then MsgBox(Err.Description, MsgBoxStyle.Exclamation, "Serduct SQL") : Err.Clear()
                    End If
                End With

            ' Same steps again, but only the active sheet is written, as HTML.
            Case "FP_HTML_EXPORT"
                With SaveFileDialog1
                    .FileName = clsCommon.pSQLEditorForm.Text & ".htm"
                    .Filter = "HTML (*.htm)|*.htm"
                    If SaveFileDialog1.ShowDialog(Me) = DialogResult.OK Then
                        If Not .CheckPathExists Then
                            MsgBox(clsCommon.poAgora.Culture.TransMes("@BGT_ERR6", .FileName), MsgBoxStyle.Exclamation, "Serduct Sql")
                            Exit Sub
                        End If
                        If .CheckFileExists Then
                            If MsgBox(clsCommon.poAgora.Culture.TransMes("@FILE_EXISTS_OW", .FileName), MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Serduct Sql") = MsgBoxResult.Yes Then
                                fp.ActiveSheet.SaveHtml(.FileName)
                            End If
                        Else
                            fp.ActiveSheet.SaveHtml(.FileName)
                            If Err.Number = 5 Then
                                MsgBox(clsCommon.poAgora.Culture.TransMes("@ALREADY_OPEN", .FileName), MsgBoxStyle.Exclamation, "Serduct SQL")
                                Err.Clear()
                            End If
                        End If
                        If Err.Number <> 0 Then MsgBox(Err.Description, MsgBoxStyle.Exclamation, "Serduct SQL") : Err.Clear()
                    End If
                End With

        End Select

    End Sub

    ''' <summary>
    ''' Handled by a toolbar button and two menu items. Nothing runs when no editor is open.
    ''' </summary>
    Private Sub ToolViewRunSQL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolViewRunSQL.Click, RunSQLStatementToolStripMenuItem.Click, ToolStripMenuItemRunSQL.Click

        If Not clsCommon.pSQLEditorFormControls Is Nothing Then

            ' The toolbar and menu are disabled and the wait cursor shown for the length of
            ' ExecuteSQL, and DoEvents lets the change paint before the call blocks. Any exception
            ' is swallowed, so the lines after the Try always restore the controls and the cursor.
            Try
                ToolBar.Enabled = False
                MainMenu.Enabled = False
                System.Windows.Forms.Application.UseWaitCursor = True
                System.Windows.Forms.Application.DoEvents()

                clsCommon.ExecuteSQL()

            Catch ex As Exception
            End Try

            ToolBar.Enabled = True
            MainMenu.Enabled = True
            System.Windows.Forms.Application.UseWaitCursor = False
            System.Windows.Forms.Application.DoEvents()
        End If

    End Sub

    Private Sub UndoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UndoToolStripMenuItem.Click, ToolEditUndo.Click
        MainMenuItemClick("EDITCTRL_UNDO")
    End Sub

    Private Sub RedoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RedoToolStripMenuItem.Click, ToolEditRedo.Click
        MainMenuItemClick("EDITCTRL_REDO")

    End Sub

    Private Sub mnuEditClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditClear.Click, ToolEditClear.Click
        MainMenuItemClick("EDITCTRL_CLEAR")

    End Sub

    ''' <summary>
    ''' The dialog gets the shared object and is disposed once closed.
    ''' </summary>
    Private Sub mnuHelpAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpAbout.Click
        Dim frm As New frmAbout(clsCommon)
        frm.ShowDialog()
        frm.Dispose()
    End Sub

    Private Sub mnuViewLookupList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuViewLookupList.Click, ToolViewLookupList.Click

        clsCommon.DisplayLookupList()


    End Sub

    Private Sub mnuEditFindNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditFindNext.Click

        clsCommon.StartFindText()


    End Sub

    ''' <summary>
    ''' Two menus show the query mode, seven items each, and all fourteen are cleared first; then
    ''' the pair for the current mode is checked. Prompt mode checks the "hidden tables" pair or the
    ''' "all" pair depending on pShowHiddenTables, and every other mode also resets
    ''' pShowHiddenTables to False.
    ''' </summary>
    Public Sub UpdateQModeDropDownList() Handles CommonEvents.QueryModeTypeChange

        ClearAllQueryModeCheck()
        Select Case clsCommon.pQueryMode
            Case clsCommon.pQType.IS_PROMPT
                If clsCommon.pShowHiddenTables = True Then
                    mnuViewQModeIncHidTables.Checked = True
                    MnuViewQM_HiddTables.Checked = True
                Else
                    mnuViewQModeAll.Checked = True
                    MnuViewQM_All.Checked = True
                End If
            Case clsCommon.pQType.IS_DATA_LINK
                mnuViewQModeDataLink.Checked = True
                MnuViewQM_DataLink.Checked = True
                clsCommon.pShowHiddenTables = False
            Case clsCommon.pQType.IS_DETAIL_REPORT
                mnuViewQModeDetRpt.Checked = True
                MnuViewQM_DetRpt.Checked = True
                clsCommon.pShowHiddenTables = False
            Case clsCommon.pQType.IS_SUMMARY_LINK
                mnuViewQModeSummLink.Checked = True
                MnuViewQM_SummLink.Checked = True
                clsCommon.pShowHiddenTables = False
            Case clsCommon.pQType.IS_SUMMARY_REPORT
                mnuViewQModeSummRpt.Checked = True
                MnuViewQM_SummRpt.Checked = True
                clsCommon.pShowHiddenTables = False
            Case clsCommon.pQType.IS_TASK
                mnuViewQModeTask.Checked = True
                MnuViewQM_Task.Checked = True
                clsCommon.pShowHiddenTables = False
        End Select

    End Sub
    ''' <summary>
    ''' Toggle: the menu item and the toolbar button get the same new state, which is copied to
    ''' pShowDebugWindow. The next state is read from the menu item alone.
    ''' </summary>
    Private Sub mnuToolsSQLDebug_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuToolsSQLDebug.Click, ToolSQLDebug.Click
        If mnuToolsSQLDebug.Checked = False Then
            mnuToolsSQLDebug.Checked = True
            ToolSQLDebug.Checked = True
            clsCommon.pShowDebugWindow = True
        Else
            mnuToolsSQLDebug.Checked = False
            ToolSQLDebug.Checked = False
            clsCommon.pShowDebugWindow = False

        End If

    End Sub
    ''' <summary>
    ''' Selecting All gives prompt mode with hidden tables off. The tree is then refreshed through
    ''' the Refresh menu item, so the same code runs as for a user refresh.
    ''' </summary>
    Private Sub mnuViewQModeAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuViewQM_All.Click, mnuViewQModeAll.Click
        clsCommon.pQueryMode = clsCommon.pQType.IS_PROMPT
        clsCommon.pShowHiddenTables = False
        Me.mnuViewRefresh.PerformClick()

    End Sub

    ''' <summary>
    ''' Each mode handler only sets pQueryMode and refreshes; check marks are not touched here but
    ''' by UpdateQModeDropDownList, which runs on the QueryModeTypeChange event.
    ''' </summary>
    Private Sub mnuViewQModeDataLink_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuViewQM_DataLink.Click, mnuViewQModeDataLink.Click
        clsCommon.pQueryMode = clsCommon.pQType.IS_DATA_LINK
        Me.mnuViewRefresh.PerformClick()

    End Sub

    Private Sub mnuViewQModeDetRpt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuViewQM_DetRpt.Click, mnuViewQModeDetRpt.Click
        clsCommon.pQueryMode = clsCommon.pQType.IS_DETAIL_REPORT
        Me.mnuViewRefresh.PerformClick()
    End Sub
    ''' <summary>
    ''' Selects prompt mode and flips pShowHiddenTables, so a second click returns to the view
    ''' without hidden tables.
    ''' </summary>
    Private Sub mnuViewQModeIncHidTables_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuViewQM_HiddTables.Click, mnuViewQModeIncHidTables.Click
        clsCommon.pQueryMode = clsCommon.pQType.IS_PROMPT
        If clsCommon.pShowHiddenTables = True Then
            clsCommon.pShowHiddenTables = False
        Else
            clsCommon.pShowHiddenTables = True
        End If

        Me.mnuViewRefresh.PerformClick()
    End Sub

    Private Sub mnuViewQModeSummLink_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuViewQM_SummLink.Click, mnuViewQModeSummLink.Click
        clsCommon.pQueryMode = clsCommon.pQType.IS_SUMMARY_LINK
        Me.mnuViewRefresh.PerformClick()
    End Sub

    Private Sub mnuViewQModeSummRpt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuViewQM_SummRpt.Click, mnuViewQModeSummRpt.Click
        clsCommon.pQueryMode = clsCommon.pQType.IS_SUMMARY_REPORT
        Me.mnuViewRefresh.PerformClick()
    End Sub

    Private Sub mnuViewQModeTask_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuViewQM_Task.Click, mnuViewQModeTask.Click
        clsCommon.pQueryMode = clsCommon.pQType.IS_TASK
        Me.mnuViewRefresh.PerformClick()
    End Sub

    ''' <summary>
    ''' Called only by UpdateQModeDropDownList, before it checks the current pair.
    ''' </summary>
    Private Sub ClearAllQueryModeCheck()

        mnuViewQModeTask.Checked = False
        mnuViewQModeSummRpt.Checked = False
        mnuViewQModeSummLink.Checked = False
        mnuViewQModeIncHidTables.Checked = False
        mnuViewQModeDetRpt.Checked = False
        mnuViewQModeDataLink.Checked = False
        mnuViewQModeAll.Checked = False

        MnuViewQM_All.Checked = False
        MnuViewQM_DataLink.Checked = False
        MnuViewQM_DetRpt.Checked = False
        MnuViewQM_HiddTables.Checked = False
        MnuViewQM_SummLink.Checked = False
        MnuViewQM_SummRpt.Checked = False
        MnuViewQM_Task.Checked = False
    End Sub

#End Region


#Region " Events "


    ''' <summary>
    ''' In app mode this also runs when Load disposes the form after a failed login, so
    ''' ShutdownEngine is called then too. Any error here is ignored.
    ''' </summary>
    Private Sub frmMain_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed

        Try

            'We are not destroying the form, but hiding it.
            'So shutdown function will not get fired
            If IsAppMode = True Then
                clsCommon.ShutdownEngine()
            Else
                HideForm = True
                Me.Hide()

            End If



        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' In app mode the login runs before anything else. A failed or cancelled login disposes the
    ''' form before any data is loaded. A later step that fails shows its error.
    ''' </summary>
    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try


            If IsAppMode Then
                If Not StartConnection() Then
                    Me.Dispose()
                    Exit Sub
                End If
            End If

            ' The wait cursor turned on here is turned off at the end of DisplaySQLEditorForm on
            ' success, or in the Catch below on failure.
            System.Windows.Forms.Application.UseWaitCursor = True
            System.Windows.Forms.Application.DoEvents()

            ' Each load starts with hidden tables shown, whatever the previous setting.
            clsCommon.pShowHiddenTables = True

            ' The form and the product-list controls are translated before the title gets its "
            ' SQL" suffix, so the suffix is never passed through translation.
            clsCommon.poAgora.Culture.TransWindowsForm(Me)
            clsCommon.poAgora.Culture.TransWindowsControls(clsCommon.pUserCtrlSerductListNEW.controls)

            Me.Text = Me.Text & " SQL"

            ' App mode shows the file bar and hides OK/Cancel. Embedded mode does the reverse, and
            ' passes the product code to the list when one was given.
            If IsAppMode Then
                clsCommon.GetProductListNEW()
                toolstripNonAppMode.Visible = False
                ParentBarFile.Visible = True
                btnCancel.Visible = False
                btnOK.Visible = False
            Else
                If SerductCode <> "" Then
                    clsCommon.GetProductListNEW(SerductCode, "", "")
                Else
                    clsCommon.GetProductListNEW()
                End If

                ParentBarFile.Visible = False
                toolstripNonAppMode.Visible = True
                btnOK.Visible = True
                btnCancel.Visible = True
            End If


            Me.DockLayoutManager1.DockHost.Show()


            ' Two tool windows are docked: the property list at the bottom and the product list,
            ' 250 wide, on the left. Each is then addressed by the key given here, and AllowHide
            ' is turned off on the manager after each.
            Me.DockLayoutManager1.ToolWindows.Add(New ToolWindow(clsCommon.pUserCtrlPropertyList, "PropertyList"))
            Me.DockLayoutManager1.ToolWindows("PropertyList").DockTo(Xceed.DockingWindows.DockTargetHost.OwnerForm, Xceed.DockingWindows.DockPosition.Bottom)
            Me.DockLayoutManager1.ToolWindows("PropertyList").Text = clsCommon.poAgora.Culture.TransMes("@PROPERTY")
            Me.DockLayoutManager1.ToolWindows("PropertyList").DockLayoutManager.AllowHide = False

            Me.DockLayoutManager1.ToolWindows.Add(New ToolWindow(clsCommon.pUserCtrlSerductListNEW, "ProductList"))
            Me.DockLayoutManager1.ToolWindows("ProductList").DockTo(Xceed.DockingWindows.DockTargetHost.OwnerForm, Xceed.DockingWindows.DockPosition.Left)
            Me.DockLayoutManager1.ToolWindows("ProductList").Text = clsCommon.poAgora.Culture.TransMes("@SERDUCT")
            Me.DockLayoutManager1.ToolWindows("ProductList").DockLayoutManager.AllowHide = False
            Me.DockLayoutManager1.ToolWindows("ProductList").Width = 250


            ' The handler is attached before the saved pHidePropPane is applied, so switching to
            ' AutoHide here fires it and writes True back, leaving the flag unchanged.
            AddHandler Me.DockLayoutManager1.ToolWindows("PropertyList").StateChanged, AddressOf dockpanel_StateChanged
            If clsCommon.pHidePropPane = True Then
                Me.DockLayoutManager1.ToolWindows("PropertyList").State = Xceed.DockingWindows.ToolWindowState.AutoHide
            End If

            ' Opens the first editor and resets the wait cursor.
            DisplaySQLEditorForm()

            ' The Hide Code Path and Show Params check marks are set from the shared object's
            ' current values.
            UpdateHideCodePath()
            UpdateShowParams()
        Catch ex As Exception
            System.Windows.Forms.Application.UseWaitCursor = False
            System.Windows.Forms.Application.DoEvents()
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Serduct SQL")
            ' Standalone the program ends, as after a failed login; embedded, OK and Cancel still
            ' answer the host.
            If IsAppMode Then Me.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Creates an editor window tied to the shared object, translates it, makes it an MDI child and
    ''' shows it maximized. DontAdd matters only once a window has been numbered, so the first
    ''' window is always titled "&lt;untitled text&gt; - 1". Errors are swallowed, but the wait
    ''' cursor is reset in every case.
    ''' </summary>
    Private Sub DisplaySQLEditorForm(Optional ByVal DontAdd As Boolean = False)
        Dim frm As frmSQLEditor

        Try
            frm = New frmSQLEditor(clsCommon)
            System.Windows.Forms.Application.UseWaitCursor = True
            System.Windows.Forms.Application.DoEvents()
            clsCommon.poAgora.Culture.TransWindowsForm(frm)

            ' Make the new window a child of this form before showing it.
            frm.MdiParent = Me
            If LastUntitledTitle = "" Then
                frm.Text = clsCommon.poAgora.Culture.TransMes("@SHEET_UNTITLED") & " - 1"
                LastUntitledTitle = frm.Text
            Else
                If Not DontAdd Then
                    ' Worked example: with the last title "T - 3", InStr finds "- " at 3, Mid from
                    ' 4 gives " 3", CInt gives 3, and the new title is "T - 4". Numbers follow the
                    ' last title, not the count of open windows, so a closed window's number is
                    ' not reused.
                    frm.Text = clsCommon.poAgora.Culture.TransMes("@SHEET_UNTITLED") & " - " & CInt(Mid(LastUntitledTitle, InStr(LastUntitledTitle, "- ") + 1, Len(LastUntitledTitle))) + 1
                    LastUntitledTitle = frm.Text
                End If
            End If

            frm.Show()

            frm.WindowState = System.Windows.Forms.FormWindowState.Maximized
            frm.Dock = Windows.Forms.DockStyle.None
        Catch ex As Exception
        End Try
        System.Windows.Forms.Application.UseWaitCursor = False
        System.Windows.Forms.Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Scans the shared control list and returns at the first SplitContainer: Panel1's first
    ''' control for "editcontrol", Panel2's first for "fpspread". Any other name, a list with no
    ''' SplitContainer, or an error returns Nothing. TypeName is lower-cased so the type match
    ''' ignores case.
    ''' </summary>
    Public Function GetActiveCtrl(ByVal whatCtrl As String) As Object

        Try

            Dim Item As Windows.Forms.Control
            For Each Item In clsCommon.pSQLEditorFormControls
                Try
                    Select Case LCase(TypeName(Item))

                        Case "splitcontainer"
                            Select Case whatCtrl
                                Case "editcontrol"
                                    GetActiveCtrl = CType(Item, SplitContainer).Panel1.Controls(0)

                                Case "fpspread"

                                    GetActiveCtrl = CType(Item, SplitContainer).Panel2.Controls(0)
                            End Select
                            Exit Function

                    End Select

                Catch ex As Exception

                End Try

            Next

        Catch ex As Exception

        End Try
    End Function

#End Region

#Region " Private Functions & Methods "

    Private Sub CascadeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CascadeToolStripMenuItem.Click

        Me.LayoutMdi(MdiLayout.Cascade)

    End Sub

    Private Sub HorizontalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HorizontalToolStripMenuItem.Click

        Me.LayoutMdi(MdiLayout.TileHorizontal)

    End Sub

    Private Sub VerticalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VerticalToolStripMenuItem.Click

        Me.LayoutMdi(MdiLayout.TileVertical)

    End Sub

    ''' <summary>
    ''' Empties the Window menu and adds back Cascade, Horizontal, Vertical and a separator. Their
    ''' Tags keep the translation keys, and their Text is translated again on each rebuild;
    ''' RecreateWindowMenu appends the window entries after them.
    ''' </summary>
    Private Sub CreateMainWindowMenu()

        If WindowToolStripMenuItem.DropDownItems.Count > 0 Then
            WindowToolStripMenuItem.DropDownItems.Clear()
        End If
        Me.CascadeToolStripMenuItem.Name = "CascadeToolStripMenuItem"
        Me.CascadeToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.CascadeToolStripMenuItem.Tag = "@CASCADE&"
        Me.CascadeToolStripMenuItem.Text = clsCommon.poAgora.Culture.TransMes("@CASCADE&")
        Me.WindowToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CascadeToolStripMenuItem})
        Me.HorizontalToolStripMenuItem.Name = "HorizontalToolStripMenuItem"
        Me.HorizontalToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.HorizontalToolStripMenuItem.Tag = "@HORIZONTAL"
        Me.HorizontalToolStripMenuItem.Text = clsCommon.poAgora.Culture.TransMes("@HORIZONTAL")
        Me.WindowToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HorizontalToolStripMenuItem})
        Me.VerticalToolStripMenuItem.Name = "VerticalToolStripMenuItem"
        Me.VerticalToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.VerticalToolStripMenuItem.Tag = "@VERTICAL"
        Me.VerticalToolStripMenuItem.Text = clsCommon.poAgora.Culture.TransMes("@VERTICAL")
        Me.WindowToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.VerticalToolStripMenuItem})
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(149, 6)
        Me.WindowToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator11})

    End Sub

    ''' <summary>
    ''' Lists each MDI child that is not being disposed, after the fixed items. The loop index goes
    ''' into each item's Tag and Name even when a child is skipped, so a Tag names the child's
    ''' position in MdiChildren. The active child is matched by title, so two windows with the same
    ''' title are both checked; with no active child, the loop stops before adding any entry.
    ''' </summary>
    Private Sub RecreateWindowMenu()

        Dim i As Integer
        Dim item As ToolStripMenuItem

        Try
            CreateMainWindowMenu()

            If Me.MdiChildren.Length > 0 Then

                For i = 0 To Me.MdiChildren.Length - 1
                    If Me.MdiChildren(i).Disposing Then

                    Else

                        item = New ToolStripMenuItem
                        item.Name = Me.MdiChildren(i).Name & CStr(i)
                        item.Size = New System.Drawing.Size(152, 22)
                        item.Text = Me.MdiChildren(i).Text
                        item.Tag = "sqlfrm" & "-" & CStr(i)
                        If Me.ActiveMdiChild Is Nothing Then
                            Exit For
                        End If
                        If Me.ActiveMdiChild.Text = item.Text Then
                            item.Checked = True
                        Else
                            item.Checked = False
                        End If
                        Me.WindowToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {item})
                    End If
                Next
            End If
        Catch ex As Exception
            MsgBox(Err.Description)
        End Try

    End Sub

    ''' <summary>
    ''' Unchecks every menu item whose Tag is not "separator"; any error is shown in a message box.
    ''' </summary>
    Private Sub ClearUpCheckedItemsInWindowsMenu()

        Dim i As Integer
        Dim ClkItem As ToolStripMenuItem

        Try

            i = 0
            If Me.WindowToolStripMenuItem.DropDownItems.Count > 0 Then
                For i = 0 To Me.WindowToolStripMenuItem.DropDownItems.Count - 1
                    If Me.WindowToolStripMenuItem.DropDownItems(i).Tag <> "separator" Then
                        ClkItem = CType(Me.WindowToolStripMenuItem.DropDownItems(i), System.Windows.Forms.ToolStripMenuItem)
                        ClkItem.Checked = False
                    End If
                Next
            End If

        Catch ex As Exception
            MsgBox(Err.Description)
        End Try

    End Sub

    ''' <summary>
    ''' Only window entries, whose Tags contain "sqlfrm", are handled here; the layout items run
    ''' their own Click handlers.
    ''' </summary>
    Private Sub WindowToolStripMenuItem_DropDownItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles WindowToolStripMenuItem.DropDownItemClicked

        Dim ClkItem As ToolStripMenuItem

        Try
            If InStr(1, e.ClickedItem.Tag, "sqlfrm", CompareMethod.Binary) Then
                Dim i As Integer
                ' Worked example: Tag "sqlfrm-2" has "-" at 7, so Mid from 8 gives "2", and child
                ' 2 of MdiChildren is activated.
                i = Mid(e.ClickedItem.Tag, InStr(1, e.ClickedItem.Tag, "-") + 1, Len(e.ClickedItem.Tag))
                Me.ActivateMdiChild(Me.MdiChildren(i))
                Me.MdiChildren(i).Focus()
                ClkItem = CType(e.ClickedItem, System.Windows.Forms.ToolStripMenuItem)
                ClearUpCheckedItemsInWindowsMenu()
                ClkItem.Checked = True
                ' Activating the window rebuilt the menu, so ClkItem is no longer in it: rebuild it
                ' again with the active window checked.
                RecreateWindowMenu()
            End If
        Catch ex As Exception
            MsgBox(Err.Description)
        End Try

    End Sub

#End Region

#Region " Common Control House Keeping "

    ''' <summary>
    ''' Every activation rebuilds the Window menu so its check mark follows the active window.
    ''' </summary>
    Private Sub frmMain_MdiChildActivate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.MdiChildActivate

        RecreateWindowMenu()

    End Sub

#End Region

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        clsCommon.StartClassicQueryView()
    End Sub


    ''' <summary>
    ''' Ctrl+Alt+right-click on the toolbar reveals ToolStripButton1, which opens the classic query
    ''' view; nothing in this form hides it again.
    ''' </summary>
    Private Sub ToolBar_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ToolBar.MouseClick

        If My.Computer.Keyboard.AltKeyDown And My.Computer.Keyboard.CtrlKeyDown And e.Button = Windows.Forms.MouseButtons.Right Then
            ToolStripButton1.Visible = True
        End If
    End Sub


    ''' <summary>
    ''' Toggles the check, stores it in pHideCodePath and redraws the tree in both branches, then
    ''' calls HideCodePathChangeEvent. Errors are ignored.
    ''' </summary>
    Private Sub HideCodePath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HideCodePath.Click
        Try
            If HideCodePath.Checked = False Then
                HideCodePath.Checked = True
                clsCommon.pHideCodePath = True
                clsCommon.ChangeTreeCodePath()
            Else
                HideCodePath.Checked = False
                clsCommon.pHideCodePath = False
                clsCommon.ChangeTreeCodePath()
            End If

            clsCommon.HideCodePathChangeEvent()

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Runs at load and on the shared object's CodePathChange event; it only mirrors pHideCodePath
    ''' into the check mark.
    ''' </summary>
    Public Sub UpdateHideCodePath() Handles CommonEvents.CodePathChange
        If clsCommon.pHideCodePath = False Then
            HideCodePath.Checked = False
        Else
            HideCodePath.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' Mirrors pShowParameters into the Show Params check mark, at load and on ShowParamsChange.
    ''' </summary>
    Public Sub UpdateShowParams() Handles CommonEvents.ShowParamsChange
        If clsCommon.pShowParameters = False Then
            ShowParamsToolStripMenuItem.Checked = False
        Else
            ShowParamsToolStripMenuItem.Checked = True
        End If

    End Sub
    ''' <summary>
    ''' Only AutoHide and Docked change pHidePropPane; other states leave it as it was. Load reads
    ''' the flag to restore the pane.
    ''' </summary>
    Private Sub dockpanel_StateChanged(ByVal sender As Object, ByVal e As EventArgs)
        If Me.DockLayoutManager1.ToolWindows("PropertyList").State = Xceed.DockingWindows.ToolWindowState.AutoHide Then
            clsCommon.pHidePropPane = True
        ElseIf Me.DockLayoutManager1.ToolWindows("PropertyList").State = Xceed.DockingWindows.ToolWindowState.Docked Then
            clsCommon.pHidePropPane = False
        End If


    End Sub


    ''' <summary>
    ''' Flips the check, copies it to pShowParameters and calls ShowParamsEventChange.
    ''' </summary>
    Private Sub ShowParamsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowParamsToolStripMenuItem.Click

        If ShowParamsToolStripMenuItem.Checked = False Then
            ShowParamsToolStripMenuItem.Checked = True
        Else
            ShowParamsToolStripMenuItem.Checked = False
        End If
        clsCommon.pShowParameters = ShowParamsToolStripMenuItem.Checked
        clsCommon.ShowParamsEventChange()


    End Sub


    ''' <summary>
    ''' Host accessor for the current SQL text held by the shared object; setsql below writes it.
    ''' </summary>
    Public Function getSQLStr() As String
        Return clsCommon.pSQLString
    End Function
    Public Sub setsql(ByVal str As String)
        clsCommon.pSQLString = str

    End Sub

    ''' <summary>
    ''' Embedded logon: connects to the web service with the connection string, then logs on with
    ''' the given user and password; either step failing returns False.
    ''' </summary>
    Public Function AgoraLogon(ByVal connstr As String, ByVal uid As String, ByVal pwd As String, ByVal lang As String) As Boolean

        If clsCommon.AgoraWebServiceConnect(connstr) = False Then
            Return False
        End If

        If clsCommon.AgoraLogon(True, uid, pwd) = False Then
            Return False
        End If

        Return True

    End Function

    ''' <summary>
    ''' Overload that logs on through a gateway object the host already holds.
    ''' </summary>
    Public Function AgoraLogon(ByVal oAgoraGateway As Object) As Boolean
        If clsCommon.AgoraLogon(oAgoraGateway) = False Then
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' For embedded use, where disposing the form only hides it and never shuts the engine down.
    ''' </summary>
    Public Sub ShutDownAgora()
        clsCommon.ShutdownEngine()
    End Sub

    Public Property pHideForm() As Boolean
        Get
            Return HideForm
        End Get
        Set(ByVal Value As Boolean)
            HideForm = Value
        End Set
    End Property

    ''' <summary>
    ''' Clears the hidden flag and shows the form again after Exit, OK or Cancel hid it.
    ''' </summary>
    Public Sub UnHideForm()

        HideForm = False
        Me.Show()

    End Sub


    ''' <summary>
    ''' OK and Cancel both hide the form and tell the host through clsApp which button was pressed:
    ''' True for OK, False for Cancel.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        HideForm = True
        Me.Hide()
        clsApp.RaiseFormEvent(True)

    End Sub


    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click

        HideForm = True
        Me.Hide()
        clsApp.RaiseFormEvent(False)
    End Sub
End Class
