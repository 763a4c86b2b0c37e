Imports Microsoft.Win32
Imports System.Windows.Forms
Imports Agora.Gateway.AgoraGateway


Partial Public Class frmLogin
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Common object passed in by the caller; used to connect to the web service and to translate
    ''' this form. It must already be set when Load runs.
    ''' </summary>
    Private clsCommon As SQL.clsCommon

    ''' <summary>
    ''' The argument is stored in clsCommon before InitializeComponent, so it is in place before any
    ''' handler can run.
    ''' </summary>
    Public Sub New(ByVal classobj As Object)
        MyBase.New()

        clsCommon = classobj

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Written by GetSavedUrlsFromRegistry and read by frmLogin_Load. An empty value means no saved
    ''' URL was marked as last used, so Load selects the first item in the list instead.
    ''' </summary>
    Private DefaultUrlStr As String = ""

    ''' <summary>
    ''' Fills the combo box with the non-empty URLs saved under the SerductSQL key, skipping the
    ''' three built-in entries because frmLogin_Load adds those itself. The value marked in
    ''' LastUrlAdded becomes DefaultUrlStr, even when it is a built-in entry. Nothing happens when
    ''' the SerductSQL key does not exist.
    ''' </summary>
    Private Sub GetSavedUrlsFromRegistry()

        Dim iCnt As Integer = 0
        Dim UrlValueNames() As String
        Dim keySerductSQL As RegistryKey
        Dim keyLastUrlAdded As RegistryKey

        keySerductSQL = My.Computer.Registry.CurrentUser.OpenSubKey("Software\Vision\SerductSQL", _
                            False)

        keyLastUrlAdded = My.Computer.Registry.CurrentUser.OpenSubKey("Software\Vision\SerductSQL\LastUrlAdded", _
                                        False)

        If Not keySerductSQL Is Nothing Then

            UrlValueNames = keySerductSQL.GetValueNames
            ' Slots in name order, url1 to url5, whatever order the registry gives them in.
            Array.Sort(UrlValueNames)

            For iCnt = 0 To UBound(UrlValueNames)
                ' Empty slots are the unused ones that SetSystemRegistryKey creates, so they are
                ' left out of the list.
                If keySerductSQL.GetValue(UrlValueNames(iCnt)) <> "" Then

                    Select Case keySerductSQL.GetValue(UrlValueNames(iCnt))
                        Case "LocalClient", "http://localhost/Agora.WS/Serducts.asmx", "http://appserver.example/Agora.WS/Serducts.asmx"
                            ' The default value of LastUrlAdded holds a slot name such as "url3",
                            ' not a URL, so it is compared with the value name here.
                            If UrlValueNames(iCnt) = keyLastUrlAdded.GetValue("") Then
                                DefaultUrlStr = keySerductSQL.GetValue(UrlValueNames(iCnt))
                            End If
                        Case Else
                            cbWebServiceURL.Items.Add(keySerductSQL.GetValue(UrlValueNames(iCnt)))
                            If UrlValueNames(iCnt) = keyLastUrlAdded.GetValue("") Then
                                DefaultUrlStr = keySerductSQL.GetValue(UrlValueNames(iCnt))
                            End If
                    End Select

                End If
            Next

            keySerductSQL.Close()
        End If
        If Not keyLastUrlAdded Is Nothing Then keyLastUrlAdded.Close()

    End Sub

    ''' <summary>
    ''' Makes sure the key tree and the five url slots exist, then records the combo box text as the
    ''' last URL used. It is called only after a connection succeeds.
    ''' </summary>
    Private Sub SetSystemRegistryKey()

        Dim iCnt As Integer = 0
        Dim UrlValueNames() As String
        Dim keyVision As RegistryKey
        Dim keySerductSQL As RegistryKey
        Dim keyLastUrlAdded As RegistryKey
        Dim bIsUrlInRegistry As Boolean = False
        Dim sUrlKeyToAdd As String

        keyVision = My.Computer.Registry.CurrentUser.OpenSubKey("Software\Vision")
        If keyVision Is Nothing Then
            keyVision = My.Computer.Registry.CurrentUser.OpenSubKey("Software", True)
            keyVision.CreateSubKey("Vision").Close()
            keyVision.Close()
        End If
        keyVision.Close()
        keySerductSQL = _
            My.Computer.Registry.CurrentUser.OpenSubKey("Software\Vision\SerductSQL", True)
        If keySerductSQL Is Nothing Then
            keySerductSQL = _
                My.Computer.Registry.CurrentUser.OpenSubKey("Software\Vision", True)
            keySerductSQL.CreateSubKey("SerductSQL").Close()
            keySerductSQL.Close()
            keySerductSQL = _
                My.Computer.Registry.CurrentUser.OpenSubKey("Software\Vision\SerductSQL", True)
            keySerductSQL.CreateSubKey("LastUrlAdded").Close()
            keySerductSQL.CreateSubKey("HideCodePath").Close()
            keySerductSQL.CreateSubKey("HidePropPane").Close()
        End If
        ' With fewer than five values, all five slots are written as empty, which also clears any
        ' slot that was already filled.
        If keySerductSQL.ValueCount < 5 Then
            keySerductSQL.SetValue("url1", "", RegistryValueKind.String)
            keySerductSQL.SetValue("url2", "", RegistryValueKind.String)
            keySerductSQL.SetValue("url3", "", RegistryValueKind.String)
            keySerductSQL.SetValue("url4", "", RegistryValueKind.String)
            keySerductSQL.SetValue("url5", "", RegistryValueKind.String)
        End If

        keyLastUrlAdded = _
           My.Computer.Registry.CurrentUser.OpenSubKey("Software\Vision\SerductSQL\LastUrlAdded", True)

        If keyLastUrlAdded Is Nothing Then
            keySerductSQL.CreateSubKey("LastUrlAdded").Close()
            keyLastUrlAdded = _
           My.Computer.Registry.CurrentUser.OpenSubKey("Software\Vision\SerductSQL\LastUrlAdded", True)
        End If

        ' Sorting makes the search for a free slot below take the lowest slot name first.
        UrlValueNames = keySerductSQL.GetValueNames
        Array.Sort(UrlValueNames)

        For iCnt = 0 To UBound(UrlValueNames)
            If keySerductSQL.GetValue(UrlValueNames(iCnt)) = cbWebServiceURL.Text Then
                bIsUrlInRegistry = True
                Exit For
            End If
        Next

        ' For a new URL, the first empty slot is used. For example, with url1 and url2 filled, the
        ' URL goes into url3 and LastUrlAdded is set to "url3".
        If Not bIsUrlInRegistry Then
            For iCnt = 0 To UBound(UrlValueNames)
                If keySerductSQL.GetValue(UrlValueNames(iCnt)) = "" Then
                    sUrlKeyToAdd = UrlValueNames(iCnt)
                    Exit For
                End If
            Next

            If sUrlKeyToAdd <> "" Then

                keySerductSQL.SetValue(sUrlKeyToAdd, cbWebServiceURL.Text)
                keyLastUrlAdded.SetValue("", sUrlKeyToAdd)

            Else

                ' When all slots are full, the slot after the last one added is overwritten, in
                ' rotation. For example, "url2" becomes "url3", and "url5" wraps around to "url1".
                Dim ToAppend As String = Replace(keyLastUrlAdded.GetValue(""), "url", "")
                ToAppend = "url" & IIf(ToAppend = "5", "1", CStr(CInt(ToAppend) + 1))
                keySerductSQL.SetValue(ToAppend, cbWebServiceURL.Text)
                keyLastUrlAdded.SetValue("", ToAppend)

            End If

        Else

            ' A URL that is already stored is not written again; only LastUrlAdded is pointed at
            ' its slot, so the next Load preselects it.
            If bIsUrlInRegistry Then
                For iCnt = 0 To UBound(UrlValueNames)
                    If keySerductSQL.GetValue(UrlValueNames(iCnt)) = cbWebServiceURL.Text Then
                        keyLastUrlAdded.SetValue("", UrlValueNames(iCnt))
                        Exit For
                    End If
                Next
            End If

        End If

        keyLastUrlAdded.Close()
        keySerductSQL.Close()

    End Sub

    ''' <summary>
    ''' Connects with the text in the combo box. The URL is saved to the registry only after the
    ''' connection succeeds, so a failed URL is never remembered. On success the dialog closes with
    ''' OK.
    ''' </summary>
    Private Sub cmSessionStart_Click( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs _
        ) Handles cmSessionStart.Click

        Try
            Me.Cursor = Cursors.WaitCursor
            ' DoEvents lets the wait cursor paint before the connect call blocks the UI thread.
            System.Windows.Forms.Application.DoEvents()

            If Not clsCommon.AgoraWebServiceConnect(cbWebServiceURL.Text) Then
                Me.DialogResult = DialogResult.Cancel
                Me.Cursor = Cursors.Default
                System.Windows.Forms.Application.DoEvents()
                Exit Sub
            End If

            SetSystemRegistryKey()
            Me.DialogResult = DialogResult.OK
            Me.Cursor = Cursors.Default
            System.Windows.Forms.Application.DoEvents()

            Me.Close()

        Catch ex As Exception
            ' As when the connect fails: the reason is shown and the dialog ends with Cancel.
            Me.Cursor = Cursors.Default
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Serduct SQL")
            Me.DialogResult = DialogResult.Cancel
        End Try

    End Sub

    ''' <summary>
    ''' Clears the session ID and swaps which of the two session buttons is enabled.
    ''' </summary>
    Private Sub cmSessionEnd_Click( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs _
        ) Handles cmSessionEnd.Click

        txSessionID.Text = ""
        cmSessionEnd.Enabled = False
        cmSessionStart.Enabled = True

    End Sub

    Private Sub frmLogin_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        cmSessionEnd.Enabled = False

        ' Saved URLs are added first and the three built-in entries after them. Because
        ' GetSavedUrlsFromRegistry skips the built-ins, each of them appears once, at the end of
        ' the list.
        GetSavedUrlsFromRegistry() ' Get the list of urls saved by user to add to the dropdown combobox
        cbWebServiceURL.Items.Add("LocalClient")
        cbWebServiceURL.Items.Add("http://localhost/Agora.WS/Serducts.asmx")
        cbWebServiceURL.Items.Add("http://appserver.example/Agora.WS/Serducts.asmx")

        ' Load the last url tried by the user 
        If DefaultUrlStr <> "" Then
            cbWebServiceURL.Text = DefaultUrlStr
        Else
            ' Index 0 is the first saved URL in slot order, or "LocalClient" when no URL is saved.
            cbWebServiceURL.SelectedIndex = 0
        End If


        ' Translation runs after the list is filled and before the title suffix is added.
        clsCommon.poAgora.Culture.TransWindowsForm(Me)

        Me.Text += " SQL"

    End Sub

    ''' <summary>
    ''' Sets Cancel and then disposes the form directly, without calling Close.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        DialogResult = DialogResult.Cancel
        Dispose(True)
    End Sub

End Class
