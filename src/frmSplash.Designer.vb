<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSplash
#Region "Windows Form Designer generated code "
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public WithEvents lblAppName As System.Windows.Forms.Label
	Public WithEvents lblVersion As System.Windows.Forms.Label
	Public WithEvents lblCopyright As System.Windows.Forms.Label
	Public WithEvents lblMessage As System.Windows.Forms.Label
	Public WithEvents cmdOK As System.Windows.Forms.Button
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		Me.lblAppName = New System.Windows.Forms.Label
		Me.lblVersion = New System.Windows.Forms.Label
		Me.lblCopyright = New System.Windows.Forms.Label
		Me.lblMessage = New System.Windows.Forms.Label
		Me.cmdOK = New System.Windows.Forms.Button
		Me.SuspendLayout()
		'
		'lblAppName
		'
		Me.lblAppName.Font = New System.Drawing.Font("Verdana", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblAppName.Location = New System.Drawing.Point(20, 20)
		Me.lblAppName.Name = "lblAppName"
		Me.lblAppName.Size = New System.Drawing.Size(360, 36)
		Me.lblAppName.TabIndex = 0
		Me.lblAppName.Text = My.Resources.Resources.AppName
		'
		'lblVersion
		'
		Me.lblVersion.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblVersion.Location = New System.Drawing.Point(22, 62)
		Me.lblVersion.Name = "lblVersion"
		Me.lblVersion.Size = New System.Drawing.Size(358, 17)
		Me.lblVersion.TabIndex = 1
		Me.lblVersion.Text = My.Resources.Resources.lblVersion & My.Resources.Resources.AppVersion
		'
		'lblMessage
		'
		Me.lblMessage.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblMessage.Location = New System.Drawing.Point(22, 90)
		Me.lblMessage.Name = "lblMessage"
		Me.lblMessage.Size = New System.Drawing.Size(358, 34)
		Me.lblMessage.TabIndex = 2
		Me.lblMessage.Text = My.Resources.Resources.lblMessage
		'
		'lblCopyright
		'
		Me.lblCopyright.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblCopyright.Location = New System.Drawing.Point(22, 134)
		Me.lblCopyright.Name = "lblCopyright"
		Me.lblCopyright.Size = New System.Drawing.Size(260, 17)
		Me.lblCopyright.TabIndex = 3
		Me.lblCopyright.Text = My.Resources.Resources.lblCopyright
		'
		'cmdOK
		'
		Me.cmdOK.DialogResult = System.Windows.Forms.DialogResult.OK
		Me.cmdOK.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdOK.Location = New System.Drawing.Point(305, 130)
		Me.cmdOK.Name = "cmdOK"
		Me.cmdOK.Size = New System.Drawing.Size(75, 25)
		Me.cmdOK.TabIndex = 4
		Me.cmdOK.Text = My.Resources.Resources.cmdOK
		'
		'frmSplash
		'
		Me.AcceptButton = Me.cmdOK
		Me.ClientSize = New System.Drawing.Size(400, 170)
		Me.Controls.Add(Me.lblAppName)
		Me.Controls.Add(Me.lblVersion)
		Me.Controls.Add(Me.lblMessage)
		Me.Controls.Add(Me.lblCopyright)
		Me.Controls.Add(Me.cmdOK)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.Icon = My.Resources.Resources.PPICO
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmSplash"
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = My.Resources.Resources.frmSplash
		Me.ResumeLayout(False)

	End Sub
#End Region
End Class
