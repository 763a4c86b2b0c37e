' Test helpers: answers the modal dialogs that the program shows, as a user would, and starts the
' program the way its start does.
Imports System.Reflection

Friend Class Dialogs
    Implements IDisposable

    ''' <summary>What each answered dialog showed: its caption, message, labels and grid cells.</summary>
    Public ReadOnly Seen As New List(Of String)
    Private ReadOnly Answers As Queue(Of String)
    Private ReadOnly Answered As New HashSet(Of Form)
    Private WithEvents Ticker As New Timer With {.Interval = 50}
    Private Const Hidden As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic

    ''' <summary>
    ''' Each answer goes to the next dialog that asks for text or a file name; Nothing cancels it.
    ''' Message boxes are answered with their first button (OK, Yes).
    ''' </summary>
    Public Sub New(ByVal ParamArray answersParam() As String)
        Answers = New Queue(Of String)(answersParam)
        Ticker.Start()
    End Sub

    Public Function SeenText() As String
        Return String.Join(vbLf, Seen)
    End Function

    Private Sub Ticker_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Ticker.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If f.Visible AndAlso f.Modal AndAlso Answered.Add(f) Then
                ' A file dialog's form is shown again for the next dialog.
                AddHandler f.VisibleChanged, Sub() Answered.Remove(f)
                f.BeginInvoke(New Action(Sub() Answer(f)))
            End If
        Next
    End Sub

    Private Sub Answer(ByVal f As Form)
        Seen.Add(Describe(f))
        Dim field As FieldInfo = f.GetType().GetField("buttons", Hidden)
        If field IsNot Nothing Then
            CType(field.GetValue(f), Button())(0).PerformClick()
        ElseIf f.GetType().Name = "DialogForm" Then
            Dim dialog As FileDialog = f.GetType().GetField("owner", Hidden).GetValue(f)
            Dim box As ComboBox = GetType(FileDialog).GetField("fileNameComboBox", Hidden).GetValue(dialog)
            Seen.Add(box.Text)
            Dim reply As String = NextAnswer()
            If reply Is Nothing Then
                CType(GetType(FileDialog).GetField("cancelButton", Hidden).GetValue(dialog), Button).PerformClick()
            Else
                box.Text = reply
                CType(GetType(FileDialog).GetField("openSaveButton", Hidden).GetValue(dialog), Button).PerformClick()
            End If
        Else
            Dim input As Control = AllControls(f).FirstOrDefault(Function(c) TypeOf c Is TextBox OrElse TypeOf c Is ComboBox)
            Dim reply As String = Nothing
            If input IsNot Nothing Then reply = NextAnswer()
            If reply IsNot Nothing Then
                input.Text = reply
                AllControls(f).OfType(Of Button).First(Function(b) b Is f.AcceptButton OrElse b.DialogResult = DialogResult.OK).PerformClick()
            ElseIf f.CancelButton IsNot Nothing Then
                f.CancelButton.PerformClick()
            Else
                f.Close()
            End If
        End If
    End Sub

    Private Function NextAnswer() As String
        Return If(Answers.Count > 0, Answers.Dequeue(), Nothing)
    End Function

    Private Function AllControls(ByVal parent As Control) As IEnumerable(Of Control)
        Return parent.Controls.Cast(Of Control).SelectMany(Function(c) {c}.Concat(AllControls(c)))
    End Function

    Private Function Describe(ByVal f As Form) As String
        Dim parts As New List(Of String) From {f.Text}
        Dim message As FieldInfo = f.GetType().GetField("msgbox_text", Hidden)
        If message IsNot Nothing Then parts.Add(message.GetValue(f))
        For Each c As Control In AllControls(f)
            If TypeOf c Is Label Then parts.Add(c.Text)
            If TypeOf c Is PictureBox Then parts.Add("page")
            If TypeOf c Is DataGridView Then
                For Each row As DataGridViewRow In CType(c, DataGridView).Rows
                    parts.Add(String.Join(" ", row.Cells.Cast(Of DataGridViewCell).Select(Function(cell) Convert.ToString(cell.Value))))
                Next
            End If
        Next
        Return String.Join(vbLf, parts)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Ticker.Dispose()
    End Sub

End Class

Friend Module Program

    Public Sub Check(ByVal condition As Boolean, ByVal what As String)
        If Not condition Then Throw New Exception("Expected: " & what)
    End Sub

    ''' <summary>Starts the program as its start does and connects to address through its connect dialog.</summary>
    Public Function StartProgram(ByVal address As String) As frmMain
        Dim main As New frmMain
        Using New Dialogs(address)
            main.Show()
        End Using
        Application.DoEvents()
        Return main
    End Function

End Module
