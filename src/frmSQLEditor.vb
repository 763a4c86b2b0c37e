Public Class frmSQLEditor

    Dim clsCommon As Agora.Serduct.SQL.clsCommon = Nothing

    ''' <summary>
    ''' classobj must be a clsCommon, stored before InitializeComponent because the editor control
    ''' is built from it.
    ''' </summary>
    Public Sub New(ByVal classobj As Object)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        clsCommon = CType(classobj, Agora.Serduct.SQL.clsCommon)
        InitializeComponent()
        ' Runs after InitializeComponent so the controls exist to translate.
        clsCommon.poAgora.Culture.TransWindowsControls(Me.Controls)
        'Add any initialization after the InitializeComponent() call
        frmSQLEditor_Enter(Me, EventArgs.Empty)

    End Sub

    Private Sub frmSQLEditor_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Enter, MyBase.Activated
        clsCommon.pSQLEditorFormControls = Me.UcsqlEditor1.Controls
        clsCommon.pSQLEditorForm = Me

    End Sub
End Class
