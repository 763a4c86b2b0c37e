' A host program embeds frmMain.
Imports Agora.Gateway
Imports Agora.Serduct.SQL

''' <summary>
''' Exercises frmMain as a host program uses it: built with a flag, a serduct code and a
''' clsSerductSQLApp, logged on through AgoraLogon before Show. App raises SQLFormClosed when the
''' form's OK or Cancel is used, and the handler appends each bOK to Results, so checks compare the
''' sequence of results. Runner creates a new instance for each test, so App and Results start fresh
''' every time.
''' </summary>
Public Class EmbeddedTests

    Private WithEvents App As New clsSerductSQLApp
    Private Results As New List(Of Boolean)

    Private Sub App_SQLFormClosed(ByVal bOK As Boolean) Handles App.SQLFormClosed
        Results.Add(bOK)
    End Sub

    Private Function Embedded() As frmMain
        Dim main As New frmMain(False, "", App)
        ' AgoraLogon returns False when refused, so the test fails here before the form is shown.
        Check(main.AgoraLogon("LocalClient", "host", "secret", "en"), "logon with credentials")
        main.Show()
        Return main
    End Function

    Public Sub LogonTakesCredentialsOrTheHostsOwnGateway()
        Using dialogs As New Dialogs()
            Dim refused As New frmMain(False, "", App)
            ' A refused logon shows its message, and Show still opens the form, displaying that it
            ' is not connected.
            Check(Not refused.AgoraLogon("LocalClient", "", "", "en"), "an empty user id is refused")
            Check(dialogs.SeenText.Contains("Logon refused"), dialogs.SeenText)
            refused.Show()
            Check(dialogs.SeenText.Contains("Not connected."), "shown all the same: the error is shown")
            Dim gateway As New AgoraGateway
            gateway.Connect("LocalClient")
            gateway.Logon("host", "")
            Dim main As New frmMain(False, "", App)
            ' A gateway the host already connected and logged on is accepted in place of
            ' credentials and used as the form's poAgora.
            Check(main.AgoraLogon(gateway), "the host's logged-on gateway")
            main.Show()
            Check(StartTests.Common(main).poAgora Is gateway AndAlso StartTests.Common(main).pUserCtrlSerductListNEW.Nodes.Count = 2, "used for the Product list")
            ' An argument that is not a gateway makes AgoraLogon return False.
            Check(Not New frmMain(False, "", App).AgoraLogon(New Object), "an object that isn't a gateway")
        End Using
    End Sub

    Public Sub OkAndCancelHideTheFormAndTellTheHost()
        Dim main As frmMain = Embedded()
        main.setsql("SELECT 1")
        Dim rtb As RichTextBox = CType(main.ActiveMdiChild, frmSQLEditor).UcsqlEditor1.RichTextBox1
        Check(rtb.Text = "SELECT 1" AndAlso main.btnOK.Visible AndAlso Not main.mnuFileNewQuery.Visible, "the SQL in the editor the user sees")
        rtb.AppendText(" + 1")
        main.btnOK.PerformClick()
        ' OK hides rather than closes, sets pHideForm, raises True, and getSQLStr returns the text
        ' as edited.
        Check(Not main.Visible AndAlso main.pHideForm AndAlso Results.SequenceEqual({True}) AndAlso main.getSQLStr() = "SELECT 1 + 1", "OK: hidden, True, the edited SQL")
        main.UnHideForm()
        Check(main.Visible AndAlso Not main.pHideForm, "shown again")
        main.btnCancel.PerformClick()
        Check(Not main.Visible AndAlso Results.SequenceEqual({True, False}), "Cancel: hidden, False")
    End Sub

    Public Sub ExitAndClosingOnlyHideAndShutDownLogsOff()
        Dim main As frmMain = Embedded()
        main.mnuFileExit.PerformClick()
        ' When embedded, Exit and closing only hide the form; it stays undisposed so UnHideForm
        ' can show it again.
        Check(Not main.Visible AndAlso main.pHideForm AndAlso Not main.IsDisposed, "Exit hides")
        main.UnHideForm()
        main.Close()
        Check(Not main.Visible AndAlso main.pHideForm, "closing hides")
        main.UnHideForm()
        Check(main.Visible AndAlso Not main.pHideForm, "shown again")
        main.ShutDownAgora()
        ' ShutDownAgora is what logs the gateway off.
        Check(Not StartTests.Common(main).poAgora.IsLoggedOn, "logged off")
    End Sub

End Class
