' The library that the forms call (Agora.Serduct.SQL): clsCommon, UCSQLEditor, clsSerductSQLApp,
' frmAbout.
Imports System.Text.RegularExpressions
Imports Microsoft.Win32
Imports Agora.Gateway

Namespace Global.Agora.Serduct.SQL

    ''' <summary>
    ''' Shared state for the SQL window: one gateway connection, the serduct tree and its property
    ''' list, the active query editor and the display switches that the forms set. Its events tell
    ''' listeners when the code-path display, the parameter switch or the query mode changes.
    ''' </summary>
    Public Class clsCommon

        ''' <summary>
        ''' The name after the IS_ prefix is sent as the mode to the table query in
        ''' GetProductListNEW, so renaming a member changes which tables it matches.
        ''' </summary>
        Public Enum pQType
            IS_PROMPT
            IS_DATA_LINK
            IS_DETAIL_REPORT
            IS_SUMMARY_LINK
            IS_SUMMARY_REPORT
            IS_TASK
        End Enum

        Public Event CodePathChange()
        Public Event ShowParamsChange()
        Public Event QueryModeTypeChange()

        ''' <summary>
        ''' AgoraLogon replaces this with the host's object when it is given a gateway, so
        ''' ShutdownEngine then logs off the host's gateway too.
        ''' </summary>
        Public poAgora As New AgoraGateway
        ''' <summary>
        ''' Declared WithEvents so that pUserCtrlSerductListNEW_AfterSelect can fill the property
        ''' list when a node is selected.
        ''' </summary>
        Public WithEvents pUserCtrlSerductListNEW As New TreeView
        Public pUserCtrlPropertyList As New ListView
        ''' <summary>
        ''' ActiveEditor returns the Owner of this collection. It must therefore be the Controls of
        ''' a UCSQLEditor, and it must be set before any query-editor member runs.
        ''' </summary>
        Public pSQLEditorFormControls As Control.ControlCollection
        Public pSQLEditorForm As Form
        ''' <summary>
        ''' IS_PROMPT lists every table of a serduct, while the other modes filter them.
        ''' </summary>
        Public pQueryMode As pQType = pQType.IS_PROMPT
        Public pShowHiddenTables As Boolean
        Public pShowParameters As Boolean
        Public pShowDebugWindow As Boolean
        ''' <summary>
        ''' Holds the serduct code last loaded, so RefreshTreeNEW can reload with the same filter.
        ''' </summary>
        Private ProductCode As String = ""
        ''' <summary>
        ''' Holds the last search text; StartFindText does nothing while it is empty.
        ''' </summary>
        Private FindText As String = ""

        ''' <summary>
        ''' The column headers are translated once, here. The second column holds the values and has
        ''' no header.
        ''' </summary>
        Public Sub New()
            pUserCtrlPropertyList.View = View.Details
            pUserCtrlPropertyList.Columns.Add(poAgora.Culture.TransMes("@NAME"), 120)
            pUserCtrlPropertyList.Columns.Add("", 400)
        End Sub

#Region " Connection "

        ''' <summary>
        ''' Any failure to connect is shown to the user and turned into False.
        ''' </summary>
        Public Function AgoraWebServiceConnect(ByVal url As String) As Boolean
            Try
                poAgora.Connect(url)
                Return True
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Serduct SQL")
                Return False
            End Try
        End Function

        ''' <summary>Without credentials the logon is as the OS user.</summary>
        Public Function AgoraLogon(ByVal bUseCredentials As Boolean, ByVal uid As String, ByVal pwd As String) As Boolean
            ' Without credentials, uid is ignored but pwd is still passed. Any exception from the
            ' gateway becomes a message box and False.
            Try
                poAgora.Logon(IIf(bUseCredentials, uid, Environment.UserName), pwd)
                Return True
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Serduct SQL")
                Return False
            End Try
        End Function

        ''' <summary>Takes over a host's logged-on gateway.</summary>
        Public Function AgoraLogon(ByVal oGateway As Object) As Boolean
            ' Only an AgoraGateway that is already logged on is taken. Anything else keeps the
            ' current gateway, whose Culture then translates the failure message.
            If TypeOf oGateway Is AgoraGateway AndAlso CType(oGateway, AgoraGateway).IsLoggedOn Then
                poAgora = oGateway
                Return True
            End If
            MsgBox(poAgora.Culture.TransMes("@LOGON_FAILED"), MsgBoxStyle.Exclamation, "Serduct SQL")
            Return False
        End Function

        Public Sub ShutdownEngine()
            poAgora.Logoff()
        End Sub

#End Region

#Region " Settings kept in the registry "

        ''' <summary>
        ''' Registry.GetValue and SetValue need the full path, including its hive. Each setting is a
        ''' subkey whose default (unnamed) value holds "True" or "False".
        ''' </summary>
        Private Const SettingsKey As String = "HKEY_CURRENT_USER\Software\Vision\SerductSQL\"

        Private Function GetSetting(ByVal name As String) As Boolean
            ' A missing subkey gives Nothing and a missing value gives the "False" default, so
            ' both read as False. Only the exact text "True", which is what CStr writes for a
            ' Boolean, reads as True.
            Return CStr(Registry.GetValue(SettingsKey & name, "", "False")) = "True"
        End Function

        Public Property pHideCodePath() As Boolean
            Get
                Return GetSetting("HideCodePath")
            End Get
            Set(ByVal value As Boolean)
                Registry.SetValue(SettingsKey & "HideCodePath", "", CStr(value))
            End Set
        End Property

        Public Property pHidePropPane() As Boolean
            Get
                Return GetSetting("HidePropPane")
            End Get
            Set(ByVal value As Boolean)
                Registry.SetValue(SettingsKey & "HidePropPane", "", CStr(value))
            End Set
        End Property

        ''' <summary>
        ''' Setting pHideCodePath raises no event by itself. A Visual Basic event can only be raised
        ''' inside its own class, so code outside raises CodePathChange through this method.
        ''' </summary>
        Public Sub HideCodePathChangeEvent()
            RaiseEvent CodePathChange()
        End Sub

        ''' <summary>
        ''' Lets code outside the class raise ShowParamsChange, since setting pShowParameters raises
        ''' nothing.
        ''' </summary>
        Public Sub ShowParamsEventChange()
            RaiseEvent ShowParamsChange()
        End Sub

#End Region

#Region " Product list "

        ''' <summary>One tree node: a serduct, a table or a field.</summary>
        Private Class ProductItem
            Public Name As String
            Public CodePath As String
            ''' <summary>
            ''' Set only for field nodes; AfterSelect uses it to tell a field from a serduct or
            ''' table node.
            ''' </summary>
            Public TableCode As String
            Public FieldType As String
            ''' <summary>
            ''' True when the lookups table has rows for this field; DisplayLookupList requires it.
            ''' </summary>
            Public HasLookup As Boolean
        End Class

        ''' <summary>
        ''' Loads the serducts (only code when given), their tables that serve pQueryMode and each
        ''' table's fields.
        ''' </summary>
        Public Sub GetProductListNEW(Optional ByVal code As String = "", Optional ByVal x As String = "", Optional ByVal y As String = "")
            ProductCode = code
            ' Raised before the tree is cleared and reloaded, so handlers see the mode that is
            ' about to be used.
            RaiseEvent QueryModeTypeChange()
            Dim tree As TreeView = pUserCtrlSerductListNEW
            ' BeginUpdate stops redrawing while the three nested loops add nodes, until EndUpdate.
            tree.BeginUpdate()
            tree.Nodes.Clear()
            pUserCtrlPropertyList.Items.Clear()
            ' One dictionary serves all three queries. @serduct and @table are overwritten on each
            ' pass, so each query sees the values of its enclosing loops.
            Dim params As New Dictionary(Of String, Object)
            params("@code") = code
            ' Drops the IS_ prefix: IS_DATA_LINK becomes DATA_LINK and IS_PROMPT becomes PROMPT.
            params("@mode") = pQueryMode.ToString.Substring(3)
            params("@hidden") = IIf(pShowHiddenTables, 1, 0)
            ' An empty code matches every serduct; otherwise only that one serduct is matched.
            For Each serduct As DataRow In poAgora.Query("SELECT code, name FROM serducts WHERE @code = '' OR code = @code ORDER BY code", params).Rows
                Dim serductNode As TreeNode = AddNode(tree.Nodes, New ProductItem With {.Name = serduct("name"), .CodePath = serduct("code")})
                params("@serduct") = serduct("code")
                ' PROMPT takes every table. Any other mode must be one entry of the
                ' comma-separated modes column, which is wrapped in commas so that only whole
                ' entries match. For example, modes 'DATA_LINK,TASK' becomes ',DATA_LINK,TASK,',
                ' which matches '%,TASK,%' but would not match a mode named ASK. Hidden tables are
                ' included only when pShowHiddenTables is set.
                For Each table As DataRow In poAgora.Query("SELECT code, name FROM serduct_tables WHERE serduct = @serduct AND (@mode = 'PROMPT' OR ',' || modes || ',' LIKE '%,' || @mode || ',%') AND (hidden = 0 OR @hidden = 1) ORDER BY code", params).Rows
                    Dim tableNode As TreeNode = AddNode(serductNode.Nodes, New ProductItem With {.Name = table("name"), .CodePath = serduct("code") & "." & table("code")})
                    params("@table") = table("code")
                    For Each field As DataRow In poAgora.Query("SELECT f.name, f.type, EXISTS (SELECT 1 FROM lookups l WHERE l.table_code = @table AND l.field = f.name) AS has_lookup FROM pragma_table_info(@table) f", params).Rows
                        ' Code paths grow by one segment per level, e.g. SALES, then
                        ' SALES.CUSTOMER, then SALES.CUSTOMER.NAME. The field's path is built from
                        ' its table node's Tag.
                        AddNode(tableNode.Nodes, New ProductItem With {.Name = field("name"), .CodePath = tableNode.Tag.CodePath & "." & field("name"), .TableCode = table("code"), .FieldType = field("type"), .HasLookup = field("has_lookup") = 1})
                    Next
                Next
            Next
            tree.EndUpdate()
        End Sub

        Private Function AddNode(ByVal nodes As TreeNodeCollection, ByVal item As ProductItem) As TreeNode
            ' The node text follows pHideCodePath as it stands when the node is added;
            ' ChangeTreeCodePath rewrites it later.
            Dim node As TreeNode = nodes.Add(NodeText(item))
            node.Tag = item
            Return node
        End Function

        Private Function NodeText(ByVal item As ProductItem) As String
            ' Reads the registry on each call, which means once per node whenever the tree is
            ' loaded or relabelled.
            Return IIf(pHideCodePath, item.Name, item.Name & " " & item.CodePath)
        End Function

        Public Sub RefreshTreeNEW()
            ' Reloads with the last serduct code, so the current pQueryMode and pShowHiddenTables
            ' apply without losing the filter.
            GetProductListNEW(ProductCode)
        End Sub

        Public Sub ChangeTreeCodePath(Optional ByVal nodes As TreeNodeCollection = Nothing)
            ' Called without an argument, it starts at the root nodes and then recurses into each
            ' node's children. It changes only the text, so nodes, tags and selection stay as they
            ' are.
            For Each node As TreeNode In IIf(nodes Is Nothing, pUserCtrlSerductListNEW.Nodes, nodes)
                node.Text = NodeText(node.Tag)
                ChangeTreeCodePath(node.Nodes)
            Next
        End Sub

        ''' <summary>
        ''' Serduct and table nodes get two rows; field nodes also get their type and lookup flag.
        ''' </summary>
        Private Sub pUserCtrlSerductListNEW_AfterSelect(ByVal sender As Object, ByVal e As TreeViewEventArgs) Handles pUserCtrlSerductListNEW.AfterSelect
            Dim item As ProductItem = e.Node.Tag
            pUserCtrlPropertyList.Items.Clear()
            pUserCtrlPropertyList.Items.Add(poAgora.Culture.TransMes("@NAME")).SubItems.Add(item.Name)
            pUserCtrlPropertyList.Items.Add(poAgora.Culture.TransMes("@CODE_PATH")).SubItems.Add(item.CodePath)
            ' TableCode is Nothing on serduct and table nodes, and Visual Basic compares Nothing
            ' as equal to "", so those nodes skip this block.
            If item.TableCode <> "" Then
                pUserCtrlPropertyList.Items.Add(poAgora.Culture.TransMes("@TYPE")).SubItems.Add(item.FieldType)
                pUserCtrlPropertyList.Items.Add(poAgora.Culture.TransMes("@HAS_LOOKUP")).SubItems.Add(item.HasLookup.ToString)
            End If
        End Sub

        ''' <summary>Shows the selected field's lookup list: its values and descriptions.</summary>
        Public Sub DisplayLookupList()
            Dim item As ProductItem = Nothing
            If pUserCtrlSerductListNEW.SelectedNode IsNot Nothing Then item = pUserCtrlSerductListNEW.SelectedNode.Tag
            ' Serduct and table nodes have HasLookup False, so only a field with lookup rows gets
            ' past this check.
            If item Is Nothing OrElse Not item.HasLookup Then
                MsgBox(poAgora.Culture.TransMes("@NO_LOOKUP"), MsgBoxStyle.Information, "Serduct SQL")
                Exit Sub
            End If
            Dim params As New Dictionary(Of String, Object)
            params("@table") = item.TableCode
            params("@field") = item.Name
            ' The Using block disposes the window and its grid once the modal dialog closes.
            Using frm As New Form
                Dim grid As New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False}
                grid.DataSource = poAgora.Query("SELECT value, description FROM lookups WHERE table_code = @table AND field = @field", params)
                frm.Text = poAgora.Culture.TransMes("@LOOKUPLIST") & " - " & item.CodePath
                frm.Controls.Add(grid)
                frm.ShowDialog()
            End Using
        End Sub

#End Region

#Region " Query editor "

        Private ReadOnly Property ActiveEditor() As UCSQLEditor
            Get
                ' ControlCollection.Owner is the control that holds the collection. The implicit
                ' conversion to UCSQLEditor fails if that control is of any other type.
                Return pSQLEditorFormControls.Owner
            End Get
        End Property

        Public Property pSQLString() As String
            Get
                Return ActiveEditor.RichTextBox1.Text
            End Get
            Set(ByVal value As String)
                ActiveEditor.RichTextBox1.Text = value
            End Set
        End Property

        ''' <summary>
        ''' Runs the active editor's SQL and shows the rows in its grid; with pShowParameters asks a
        ''' value for each @name first, with pShowDebugWindow shows what is sent.
        ''' </summary>
        Public Sub ExecuteSQL()
            ' The editor is taken once, so the SQL is read from and the rows are shown in the same
            ' editor.
            Dim editor As UCSQLEditor = ActiveEditor
            Dim sql As String = editor.RichTextBox1.Text
            Dim params As New Dictionary(Of String, Object)
            If pShowParameters Then
                ' Each distinct @name is asked for once, in order of first appearance: 'a = @x OR
                ' b = @x AND c = @y' asks for @x and then @y. Without pShowParameters the
                ' dictionary stays empty.
                For Each m As Match In Regex.Matches(sql, "@\w+")
                    If Not params.ContainsKey(m.Value) Then params(m.Value) = InputBox(poAgora.Culture.TransMes("@PARAM_VALUE", m.Value), "Serduct SQL")
                Next
            End If
            If pShowDebugWindow Then
                ' Shows the SQL followed by one 'name = value' line for each parameter, e.g. '@x =
                ' 5'.
                Dim sent As String = sql
                For Each p As KeyValuePair(Of String, Object) In params
                    sent &= vbCrLf & p.Key & " = " & p.Value
                Next
                MsgBox(sent, MsgBoxStyle.Information, poAgora.Culture.TransMes("@DEBUG"))
            End If
            Try
                ' On failure the error is shown and the grid keeps its previous rows.
                editor.FpSpread1.DataSource = poAgora.Query(sql, params)
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Serduct SQL")
            End Try
        End Sub

        ''' <summary>Asks for text and selects its next match in the active editor.</summary>
        Public Sub FindTextNEW()
            ' The box opens with the last search text. An empty answer, which is what InputBox
            ' returns on Cancel, keeps the previous text.
            Dim text As String = InputBox(poAgora.Culture.TransMes("@FIND_WHAT"), "Serduct SQL", FindText)
            If text = "" Then Exit Sub
            FindText = text
            StartFindText()
        End Sub

        ''' <summary>Selects the next match of the last text, going round to the start.</summary>
        Public Sub StartFindText()
            If FindText = "" Then Exit Sub
            Dim rtb As RichTextBox = ActiveEditor.RichTextBox1
            ' Searches from the end of the current selection, so each call moves on to the next
            ' match, and wraps to the start if none follows. For example, with 'a b a' and the
            ' first 'a' selected, the next call selects the match at index 4 and the call after
            ' that wraps back to index 0. Case is ignored under the current culture.
            Dim index As Integer = rtb.Text.IndexOf(FindText, rtb.SelectionStart + rtb.SelectionLength, StringComparison.CurrentCultureIgnoreCase)
            If index < 0 Then index = rtb.Text.IndexOf(FindText, StringComparison.CurrentCultureIgnoreCase)
            If index < 0 Then
                MsgBox(poAgora.Culture.TransMes("@NOT_FOUND", FindText), MsgBoxStyle.Information, "Serduct SQL")
            Else
                rtb.Select(index, FindText.Length)
            End If
        End Sub

        ''' <summary>A query editor in a window of its own, over the same connection.</summary>
        Public Sub StartClassicQueryView()
            ' The main window is read once from the current editor form, before the Deactivate
            ' handler can change pSQLEditorForm.
            Dim main As Form = pSQLEditorForm.MdiParent
            Dim frm As New Agora.Serduct.Application.frmSQLEditor(Me)
            Dim bar As New ToolStrip
            frm.Text = poAgora.Culture.TransMes("@CLASSIC_QUERY")
            ' The button runs ExecuteSQL, which acts on whichever editor pSQLEditorFormControls
            ' points to at the time of the click.
            bar.Items.Add(poAgora.Culture.TransMes("@SQL_EXEC_QUERY"), Nothing, Sub() ExecuteSQL())
            frm.Controls.Add(bar)
            ' Leaving it makes the main window's active editor the one that its menus act on again.
            AddHandler frm.Deactivate, Sub()
                                           ' With no active MDI child, the editor in use is left
                                           ' as it is. The cast below requires that child to be a
                                           ' frmSQLEditor.
                                           If main.ActiveMdiChild Is Nothing Then Exit Sub
                                           pSQLEditorForm = main.ActiveMdiChild
                                           pSQLEditorFormControls = CType(pSQLEditorForm, Agora.Serduct.Application.frmSQLEditor).UcsqlEditor1.Controls
                                       End Sub
            frm.Show()
        End Sub

#End Region

    End Class

    ''' <summary>The query editor: the SQL text above, the result grid below.</summary>
    Public Class UCSQLEditor
        Inherits UserControl

        ''' <summary>
        ''' These are Friend fields so that clsCommon can read the SQL text and fill the grid
        ''' directly.
        ''' </summary>
        Friend SplitContainer1 As New SplitContainer
        Friend RichTextBox1 As New RichTextBox
        Friend FpSpread1 As New FarPoint.Win.Spread.FpSpread

        Public Sub New(ByVal classobj As Object)
            SplitContainer1.Dock = DockStyle.Fill
            ' Horizontal orientation stacks the panels: Panel1 (the SQL) on top and Panel2 (the
            ' grid) below.
            SplitContainer1.Orientation = Orientation.Horizontal
            RichTextBox1.Dock = DockStyle.Fill
            RichTextBox1.Font = New Font(FontFamily.GenericMonospace, 10)
            ' Keeps the selection visible while focus is elsewhere, so a match selected by
            ' StartFindText stays shown behind its dialogs.
            RichTextBox1.HideSelection = False
            FpSpread1.Dock = DockStyle.Fill
            SplitContainer1.Panel1.Controls.Add(RichTextBox1)
            SplitContainer1.Panel2.Controls.Add(FpSpread1)
            Controls.Add(SplitContainer1)
        End Sub

    End Class

    ''' <summary>Tells an embedding host that the form was closed with OK (True) or Cancel (False).</summary>
    Public Class clsSerductSQLApp

        Public Event SQLFormClosed(ByVal bOK As Boolean)

        ''' <summary>
        ''' Visual Basic allows an event to be raised only inside its own class, so code elsewhere
        ''' raises SQLFormClosed through this method.
        ''' </summary>
        Public Sub RaiseFormEvent(ByVal bOK As Boolean)
            RaiseEvent SQLFormClosed(bOK)
        End Sub

    End Class

    Public Class frmAbout
        Inherits Form

        Public Sub New(ByVal classobj As Object)
            ' classobj must be a clsCommon; any other object makes CType throw.
            Dim gateway As AgoraGateway = CType(classobj, clsCommon).poAgora
            Dim info As New Label With {.Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter}
            ' The title and version come from the attributes of the assembly that holds frmAbout.
            With New Microsoft.VisualBasic.ApplicationServices.AssemblyInfo(GetType(frmAbout).Assembly)
                info.Text = .Title & vbCrLf & .Version.ToString & vbCrLf & gateway.Culture.TransMes("@CONNECTED_TO", gateway.Url, gateway.UserId)
            End With
            ' Strips the '&' that marks an access key in menu text, because a window title would
            ' show it literally.
            Text = gateway.Culture.TransMes("@BGT_ABOUT&").Replace("&", "")
            FormBorderStyle = FormBorderStyle.FixedDialog
            StartPosition = FormStartPosition.CenterParent
            ClientSize = New Size(360, 120)
            Controls.Add(info)
        End Sub

    End Class

End Namespace
