' Stand-in for the Agora server and its client library (Agora.Gateway), which can't be had here.
' It runs in process: "LocalClient" and any absolute http(s) address reach one engine, SQLite in
' memory, loaded at Connect from serducts.sql beside this assembly (the catalog and its tables).
' Logon is a plain sign-in stand-in. Culture translates from messages.txt beside this assembly.
Imports System.IO
Imports Mono.Data.Sqlite

Namespace Agora.Gateway

    Public Class AgoraGateway

        Public ReadOnly Culture As New Culture
        Public Url As String = ""
        Public UserId As String = ""
        Private Engine As SqliteConnection

        Public ReadOnly Property IsLoggedOn() As Boolean
            Get
                Return Engine IsNot Nothing AndAlso UserId <> ""
            End Get
        End Property

        Public Sub Connect(ByVal address As String)
            Dim uri As Uri = Nothing
            If address <> "LocalClient" AndAlso Not (System.Uri.TryCreate(address, UriKind.Absolute, uri) AndAlso (uri.Scheme = "http" OrElse uri.Scheme = "https")) Then
                Throw New ApplicationException(Culture.TransMes("@CONNECT_FAILED", address))
            End If
            Engine = New SqliteConnection("Data Source=:memory:")
            Engine.Open()
            Using cmd As New SqliteCommand(File.ReadAllText(DataFile("serducts.sql")), Engine)
                cmd.ExecuteNonQuery()
            End Using
            Url = address
        End Sub

        ''' <summary>A data file that ships beside this assembly.</summary>
        Friend Shared Function DataFile(ByVal name As String) As String
            Return Path.Combine(Path.GetDirectoryName(GetType(AgoraGateway).Assembly.Location), name)
        End Function

        Public Sub Logon(ByVal userIdParam As String, ByVal password As String)
            If Engine Is Nothing Then Throw New ApplicationException(Culture.TransMes("@NOT_CONNECTED"))
            If userIdParam = "" Then Throw New ApplicationException(Culture.TransMes("@LOGON_FAILED"))
            UserId = userIdParam
        End Sub

        Public Sub Logoff()
            UserId = ""
            If Engine IsNot Nothing Then Engine.Close()
            Engine = Nothing
        End Sub

        ''' <summary>Runs sql on the engine with its @name parameters and returns the rows.</summary>
        Public Function Query(ByVal sql As String, Optional ByVal parameters As Dictionary(Of String, Object) = Nothing) As DataTable
            If Not IsLoggedOn Then Throw New ApplicationException(Culture.TransMes("@NOT_CONNECTED"))
            Using cmd As New SqliteCommand(sql, Engine)
                If parameters IsNot Nothing Then
                    For Each p As KeyValuePair(Of String, Object) In parameters
                        cmd.Parameters.AddWithValue(p.Key, p.Value)
                    Next
                End If
                Dim table As New DataTable
                Using reader As SqliteDataReader = cmd.ExecuteReader()
                    For i As Integer = 0 To reader.FieldCount - 1
                        table.Columns.Add(reader.GetName(i), GetType(Object))
                    Next
                    While reader.Read()
                        Dim values(reader.FieldCount - 1) As Object
                        reader.GetValues(values)
                        table.Rows.Add(values)
                    End While
                End Using
                Return table
            End Using
        End Function

    End Class

    ''' <summary>Translates forms, controls and messages by key from messages.txt (KEY=text lines).</summary>
    Public Class Culture

        Private Messages As Dictionary(Of String, String)

        Public Function TransMes(ByVal key As String, ByVal ParamArray args() As Object) As String
            If Messages Is Nothing Then
                Messages = New Dictionary(Of String, String)
                For Each line As String In File.ReadAllLines(AgoraGateway.DataFile("messages.txt"))
                    If line.Contains("=") Then Messages(line.Substring(0, line.IndexOf("="))) = line.Substring(line.IndexOf("=") + 1)
                Next
            End If
            If Not Messages.ContainsKey(key) Then Return key
            Return String.Format(Messages(key), args)
        End Function

        Public Sub TransWindowsForm(ByVal frm As Form)
            frm.Text = Translate(frm.Tag, frm.Text)
            TransWindowsControls(frm.Controls)
        End Sub

        Public Sub TransWindowsControls(ByVal controls As Control.ControlCollection)
            For Each ctl As Control In controls
                ctl.Text = Translate(ctl.Tag, ctl.Text)
                If TypeOf ctl Is ToolStrip Then TransItems(CType(ctl, ToolStrip).Items)
                TransWindowsControls(ctl.Controls)
            Next
        End Sub

        Private Sub TransItems(ByVal items As ToolStripItemCollection)
            For Each item As ToolStripItem In items
                item.Text = Translate(item.Tag, item.Text)
                If TypeOf item Is ToolStripDropDownItem Then TransItems(CType(item, ToolStripDropDownItem).DropDownItems)
            Next
        End Sub

        ''' <summary>A Tag that starts with "@" names the key in its first word; an unknown key leaves the text.</summary>
        Private Function Translate(ByVal tag As Object, ByVal text As String) As String
            If Not TypeOf tag Is String OrElse Not CStr(tag).StartsWith("@") Then Return text
            Dim key As String = CStr(tag).Split(" "c)(0)
            Dim result As String = TransMes(key)
            Return IIf(result = key, text, result)
        End Function

    End Class

End Namespace
