Partial Public Class frmLogin
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents cmSessionStart As System.Windows.Forms.Button
    Friend WithEvents cmSessionEnd As System.Windows.Forms.Button
    Friend WithEvents txSessionID As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents gbSession As System.Windows.Forms.GroupBox
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents lbWebServiceURL As System.Windows.Forms.Label
    Friend WithEvents cbWebServiceURL As System.Windows.Forms.ComboBox
    Friend WithEvents btnCancel As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLogin))
        Me.cmSessionStart = New System.Windows.Forms.Button()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.cmSessionEnd = New System.Windows.Forms.Button()
        Me.txSessionID = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.gbSession = New System.Windows.Forms.GroupBox()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.cbWebServiceURL = New System.Windows.Forms.ComboBox()
        Me.lbWebServiceURL = New System.Windows.Forms.Label()
        Me.gbSession.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmSessionStart
        '
        Me.cmSessionStart.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.cmSessionStart.ImageList = Me.ImageList1
        Me.cmSessionStart.Location = New System.Drawing.Point(83, 80)
        Me.cmSessionStart.Name = "cmSessionStart"
        Me.cmSessionStart.Size = New System.Drawing.Size(104, 24)
        Me.cmSessionStart.TabIndex = 5
        Me.cmSessionStart.Tag = "@OK&"
        Me.cmSessionStart.Text = "OK"
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "")
        Me.ImageList1.Images.SetKeyName(1, "")
        '
        'cmSessionEnd
        '
        Me.cmSessionEnd.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmSessionEnd.ImageIndex = 1
        Me.cmSessionEnd.ImageList = Me.ImageList1
        Me.cmSessionEnd.Location = New System.Drawing.Point(8, 184)
        Me.cmSessionEnd.Name = "cmSessionEnd"
        Me.cmSessionEnd.Size = New System.Drawing.Size(248, 32)
        Me.cmSessionEnd.TabIndex = 15
        Me.cmSessionEnd.Text = "End Session"
        '
        'txSessionID
        '
        Me.txSessionID.Location = New System.Drawing.Point(8, 144)
        Me.txSessionID.Name = "txSessionID"
        Me.txSessionID.Size = New System.Drawing.Size(208, 20)
        Me.txSessionID.TabIndex = 17
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 128)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(58, 13)
        Me.Label1.TabIndex = 16
        Me.Label1.Text = "Session ID"
        '
        'gbSession
        '
        Me.gbSession.Controls.Add(Me.btnCancel)
        Me.gbSession.Controls.Add(Me.cbWebServiceURL)
        Me.gbSession.Controls.Add(Me.lbWebServiceURL)
        Me.gbSession.Controls.Add(Me.cmSessionStart)
        Me.gbSession.Controls.Add(Me.txSessionID)
        Me.gbSession.Controls.Add(Me.Label1)
        Me.gbSession.Controls.Add(Me.cmSessionEnd)
        Me.gbSession.Location = New System.Drawing.Point(8, 13)
        Me.gbSession.Name = "gbSession"
        Me.gbSession.Size = New System.Drawing.Size(304, 112)
        Me.gbSession.TabIndex = 21
        Me.gbSession.TabStop = False
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.btnCancel.ImageList = Me.ImageList1
        Me.btnCancel.Location = New System.Drawing.Point(190, 80)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(104, 24)
        Me.btnCancel.TabIndex = 10
        Me.btnCancel.Tag = "@CANCEL&"
        Me.btnCancel.Text = "Cancel"
        '
        'cbWebServiceURL
        '
        Me.cbWebServiceURL.Location = New System.Drawing.Point(8, 48)
        Me.cbWebServiceURL.Name = "cbWebServiceURL"
        Me.cbWebServiceURL.Size = New System.Drawing.Size(288, 21)
        Me.cbWebServiceURL.TabIndex = 1
        '
        'lbWebServiceURL
        '
        Me.lbWebServiceURL.AutoSize = True
        Me.lbWebServiceURL.Location = New System.Drawing.Point(6, 22)
        Me.lbWebServiceURL.Name = "lbWebServiceURL"
        Me.lbWebServiceURL.Size = New System.Drawing.Size(135, 13)
        Me.lbWebServiceURL.TabIndex = 18
        Me.lbWebServiceURL.Tag = "@URL_ADDRESS"
        Me.lbWebServiceURL.Text = "Serduct Query Services Url"
        '
        'frmLogin
        '
        Me.AcceptButton = Me.cmSessionStart
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(320, 134)
        Me.Controls.Add(Me.gbSession)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmLogin"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Tag = "@SERDUCT"
        Me.Text = "Serduct SQL Connection"
        Me.gbSession.ResumeLayout(False)
        Me.gbSession.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
