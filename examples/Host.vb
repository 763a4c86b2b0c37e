' An example host: embeds the Serduct SQL window for one serduct, passes SQL in and reads the
' edited SQL back when the user presses OK.
Imports Agora.Serduct.Application
Imports Agora.Serduct.SQL

Module Host

    Private WithEvents App As New clsSerductSQLApp
    Private Editor As frmMain

    Sub Main()
        Editor = New frmMain(False, "SALES", App)
        If Not Editor.AgoraLogon("LocalClient", Environment.UserName, "", "en") Then Exit Sub
        Editor.Show()
        Editor.setsql("SELECT * FROM CUSTOMER")
        Application.Run()
    End Sub

    Private Sub App_SQLFormClosed(ByVal bOK As Boolean) Handles App.SQLFormClosed
        If bOK Then MsgBox(Editor.getSQLStr(), MsgBoxStyle.Information, "SQL from the editor")
        Editor.ShutDownAgora()
        Application.Exit()
    End Sub

End Module
