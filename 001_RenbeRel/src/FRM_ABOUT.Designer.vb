<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRM_ABOUT
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New(ByRef l As Class_WPActivation)
		MyBase.New()
        licenzaGPA_WP = l

		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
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
	Public ToolTip1 As System.Windows.Forms.ToolTip
	'Attenzione: la procedura che segue è richiesta da Progettazione web Windows Form.
	'Può essere modificata in Progettazione web Windows Form.
	'Non modificarla nell'editor del codice.
	Public WithEvents AlphaImgCtl2 As System.Windows.Forms.PictureBox
	Public WithEvents LablAvviso As System.Windows.Forms.Label
	Public WithEvents Pict_Alert As System.Windows.Forms.Panel
	Public WithEvents LablAggiornato As System.Windows.Forms.Label
	Public WithEvents AlphaImgCtl1 As System.Windows.Forms.PictureBox
	Public WithEvents Pict_Updated As System.Windows.Forms.Panel
    Public WithEvents AlphaImgCtl_Update As System.Windows.Forms.PictureBox
	Public WithEvents LblDisponibileUpdate As System.Windows.Forms.Label
	Public WithEvents Pict_UpdatedAvailable As System.Windows.Forms.Panel
	Public WithEvents AlphaImgCtl3 As System.Windows.Forms.PictureBox
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Picture1 As System.Windows.Forms.Panel
	Public WithEvents FlatEdit1 As System.Windows.Forms.TextBox
	Public WithEvents FlatEdit2 As System.Windows.Forms.TextBox
    Public WithEvents OKButton As System.Windows.Forms.Button
	Public WithEvents Label2 As System.Windows.Forms.Label
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.Pict_Alert = New System.Windows.Forms.Panel()
		Me.AlphaImgCtl2 = New System.Windows.Forms.PictureBox()
		Me.LablAvviso = New System.Windows.Forms.Label()
		Me.Pict_Updated = New System.Windows.Forms.Panel()
		Me.LablAggiornato = New System.Windows.Forms.Label()
		Me.AlphaImgCtl1 = New System.Windows.Forms.PictureBox()
		Me.Pict_UpdatedAvailable = New System.Windows.Forms.Panel()
		Me.AlphaImgCtl_Update = New System.Windows.Forms.PictureBox()
		Me.LblDisponibileUpdate = New System.Windows.Forms.Label()
		Me.Picture1 = New System.Windows.Forms.Panel()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.AlphaImgCtl3 = New System.Windows.Forms.PictureBox()
		Me.FlatEdit1 = New System.Windows.Forms.TextBox()
		Me.FlatEdit2 = New System.Windows.Forms.TextBox()
		Me.OKButton = New System.Windows.Forms.Button()
		Me.Label2 = New System.Windows.Forms.Label()
		Me.Pict_Alert.SuspendLayout()
		CType(Me.AlphaImgCtl2, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.Pict_Updated.SuspendLayout()
		CType(Me.AlphaImgCtl1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.Pict_UpdatedAvailable.SuspendLayout()
		CType(Me.AlphaImgCtl_Update, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.Picture1.SuspendLayout()
		CType(Me.AlphaImgCtl3, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'Pict_Alert
		'
		Me.Pict_Alert.BackColor = System.Drawing.SystemColors.Window
		Me.Pict_Alert.Controls.Add(Me.AlphaImgCtl2)
		Me.Pict_Alert.Controls.Add(Me.LablAvviso)
		Me.Pict_Alert.Cursor = System.Windows.Forms.Cursors.Default
		Me.Pict_Alert.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Pict_Alert.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Pict_Alert.Location = New System.Drawing.Point(225, 400)
		Me.Pict_Alert.Name = "Pict_Alert"
		Me.Pict_Alert.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Pict_Alert.Size = New System.Drawing.Size(200, 32)
		Me.Pict_Alert.TabIndex = 9
		Me.Pict_Alert.Visible = False
		'
		'AlphaImgCtl2
		'
		Me.AlphaImgCtl2.Image = My.Resources.Resources.alert
		Me.AlphaImgCtl2.Location = New System.Drawing.Point(5, 5)
		Me.AlphaImgCtl2.Name = "AlphaImgCtl2"
		Me.AlphaImgCtl2.Size = New System.Drawing.Size(24, 24)
		Me.AlphaImgCtl2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
		Me.AlphaImgCtl2.TabIndex = 0
		Me.AlphaImgCtl2.TabStop = False
		'
		'LablAvviso
		'
		Me.LablAvviso.AutoSize = True
		Me.LablAvviso.BackColor = System.Drawing.Color.Transparent
		Me.LablAvviso.Cursor = System.Windows.Forms.Cursors.Default
		Me.LablAvviso.Font = New System.Drawing.Font("Tahoma", 8.25!)
		Me.LablAvviso.ForeColor = System.Drawing.Color.Black
		Me.LablAvviso.Location = New System.Drawing.Point(40, 9)
		Me.LablAvviso.Name = "LablAvviso"
		Me.LablAvviso.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LablAvviso.Size = New System.Drawing.Size(39, 13)
		Me.LablAvviso.TabIndex = 10
		Me.LablAvviso.Text = "Avviso"
		'
		'Pict_Updated
		'
		Me.Pict_Updated.BackColor = System.Drawing.SystemColors.Window
		Me.Pict_Updated.Controls.Add(Me.LablAggiornato)
		Me.Pict_Updated.Controls.Add(Me.AlphaImgCtl1)
		Me.Pict_Updated.Cursor = System.Windows.Forms.Cursors.Default
		Me.Pict_Updated.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Pict_Updated.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Pict_Updated.Location = New System.Drawing.Point(590, 110)
		Me.Pict_Updated.Name = "Pict_Updated"
		Me.Pict_Updated.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Pict_Updated.Size = New System.Drawing.Size(200, 32)
		Me.Pict_Updated.TabIndex = 7
		'
		'LablAggiornato
		'
		Me.LablAggiornato.AutoSize = True
		Me.LablAggiornato.BackColor = System.Drawing.Color.Transparent
		Me.LablAggiornato.Cursor = System.Windows.Forms.Cursors.Default
		Me.LablAggiornato.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LablAggiornato.ForeColor = System.Drawing.Color.Black
		Me.LablAggiornato.Location = New System.Drawing.Point(40, 9)
		Me.LablAggiornato.Name = "LablAggiornato"
		Me.LablAggiornato.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LablAggiornato.Size = New System.Drawing.Size(48, 13)
		Me.LablAggiornato.TabIndex = 8
		Me.LablAggiornato.Text = "Upgrade"
		'
		'AlphaImgCtl1
		'
		Me.AlphaImgCtl1.Image = My.Resources.Resources.check_mark_icon_32
		Me.AlphaImgCtl1.Location = New System.Drawing.Point(0, 0)
		Me.AlphaImgCtl1.Name = "AlphaImgCtl1"
		Me.AlphaImgCtl1.Size = New System.Drawing.Size(32, 29)
		Me.AlphaImgCtl1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
		Me.AlphaImgCtl1.TabIndex = 9
		Me.AlphaImgCtl1.TabStop = False
		'
		'Pict_UpdatedAvailable
		'
		Me.Pict_UpdatedAvailable.BackColor = System.Drawing.SystemColors.Window
		Me.Pict_UpdatedAvailable.Controls.Add(Me.AlphaImgCtl_Update)
		Me.Pict_UpdatedAvailable.Controls.Add(Me.LblDisponibileUpdate)
		Me.Pict_UpdatedAvailable.Cursor = System.Windows.Forms.Cursors.Default
		Me.Pict_UpdatedAvailable.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Pict_UpdatedAvailable.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Pict_UpdatedAvailable.Location = New System.Drawing.Point(13, 400)
		Me.Pict_UpdatedAvailable.Name = "Pict_UpdatedAvailable"
		Me.Pict_UpdatedAvailable.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Pict_UpdatedAvailable.Size = New System.Drawing.Size(200, 32)
		Me.Pict_UpdatedAvailable.TabIndex = 5
		Me.Pict_UpdatedAvailable.Visible = False
		'
		'AlphaImgCtl_Update
		'
		Me.AlphaImgCtl_Update.Image = My.Resources.Resources.update
		Me.AlphaImgCtl_Update.Location = New System.Drawing.Point(0, 5)
		Me.AlphaImgCtl_Update.Name = "AlphaImgCtl_Update"
		Me.AlphaImgCtl_Update.Size = New System.Drawing.Size(24, 24)
		Me.AlphaImgCtl_Update.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
		Me.AlphaImgCtl_Update.TabIndex = 0
		Me.AlphaImgCtl_Update.TabStop = False
		'
		'LblDisponibileUpdate
		'
		Me.LblDisponibileUpdate.AutoSize = True
		Me.LblDisponibileUpdate.BackColor = System.Drawing.Color.Transparent
		Me.LblDisponibileUpdate.Cursor = System.Windows.Forms.Cursors.Default
		Me.LblDisponibileUpdate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LblDisponibileUpdate.ForeColor = System.Drawing.Color.Black
		Me.LblDisponibileUpdate.Location = New System.Drawing.Point(30, 9)
		Me.LblDisponibileUpdate.Name = "LblDisponibileUpdate"
		Me.LblDisponibileUpdate.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LblDisponibileUpdate.Size = New System.Drawing.Size(48, 13)
		Me.LblDisponibileUpdate.TabIndex = 6
		Me.LblDisponibileUpdate.Text = "Upgrade"
		Me.LblDisponibileUpdate.Visible = False
		'
		'Picture1
		'
		Me.Picture1.BackColor = System.Drawing.Color.White
		Me.Picture1.Controls.Add(Me.Label1)
		Me.Picture1.Controls.Add(Me.AlphaImgCtl3)
		Me.Picture1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Picture1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Picture1.Location = New System.Drawing.Point(0, 0)
		Me.Picture1.Name = "Picture1"
		Me.Picture1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Picture1.Size = New System.Drawing.Size(460, 81)
		Me.Picture1.TabIndex = 0
		'
		'Label1
		'
		Me.Label1.AutoSize = True
		Me.Label1.BackColor = System.Drawing.Color.Transparent
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(361, 51)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(81, 13)
		Me.Label1.TabIndex = 4
		Me.Label1.Text = "Copyright 201X"
		'
		'AlphaImgCtl3
		'
		Me.AlphaImgCtl3.Image = My.Resources.Resources.dormeto_logo_b
		Me.AlphaImgCtl3.Location = New System.Drawing.Point(15, 12)
		Me.AlphaImgCtl3.Name = "AlphaImgCtl3"
		Me.AlphaImgCtl3.Size = New System.Drawing.Size(436, 63)
		Me.AlphaImgCtl3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
		Me.AlphaImgCtl3.TabIndex = 0
		Me.AlphaImgCtl3.TabStop = False
		'
		'FlatEdit1
		'
		Me.FlatEdit1.AcceptsReturn = True
		Me.FlatEdit1.BackColor = System.Drawing.SystemColors.Window
		Me.FlatEdit1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.FlatEdit1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FlatEdit1.ForeColor = System.Drawing.Color.Black
		Me.FlatEdit1.Location = New System.Drawing.Point(10, 87)
		Me.FlatEdit1.MaxLength = 0
		Me.FlatEdit1.Multiline = True
		Me.FlatEdit1.Name = "FlatEdit1"
		Me.FlatEdit1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.FlatEdit1.Size = New System.Drawing.Size(441, 149)
		Me.FlatEdit1.TabIndex = 1
		'
		'FlatEdit2
		'
		Me.FlatEdit2.AcceptsReturn = True
		Me.FlatEdit2.BackColor = System.Drawing.SystemColors.Window
		Me.FlatEdit2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.FlatEdit2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FlatEdit2.ForeColor = System.Drawing.Color.Black
		Me.FlatEdit2.Location = New System.Drawing.Point(10, 242)
		Me.FlatEdit2.MaxLength = 0
		Me.FlatEdit2.Multiline = True
		Me.FlatEdit2.Name = "FlatEdit2"
		Me.FlatEdit2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.FlatEdit2.Size = New System.Drawing.Size(441, 129)
		Me.FlatEdit2.TabIndex = 2
		'
		'OKButton
		'
		Me.OKButton.BackColor = System.Drawing.SystemColors.Control
		Me.OKButton.Cursor = System.Windows.Forms.Cursors.Default
		Me.OKButton.Enabled = False
		Me.OKButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.OKButton.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.OKButton.ForeColor = System.Drawing.SystemColors.ControlText
		Me.OKButton.Location = New System.Drawing.Point(380, 445)
		Me.OKButton.Name = "OKButton"
		Me.OKButton.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.OKButton.Size = New System.Drawing.Size(61, 24)
		Me.OKButton.TabIndex = 3
		Me.OKButton.Tag = "525"
		Me.OKButton.Text = "Ok"
		Me.OKButton.UseVisualStyleBackColor = False
		'
		'Label2
		'
		Me.Label2.AutoSize = True
		Me.Label2.BackColor = System.Drawing.Color.Transparent
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.ForeColor = System.Drawing.SystemColors.GrayText
		Me.Label2.Location = New System.Drawing.Point(10, 456)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(39, 14)
		Me.Label2.TabIndex = 11
		Me.Label2.Text = "Label2"
		'
		'FRM_ABOUT
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.Color.White
		Me.ClientSize = New System.Drawing.Size(470, 491)
		Me.ControlBox = False
		Me.Controls.Add(Me.Pict_Alert)
		Me.Controls.Add(Me.Pict_Updated)
		Me.Controls.Add(Me.Pict_UpdatedAvailable)
		Me.Controls.Add(Me.Picture1)
		Me.Controls.Add(Me.FlatEdit1)
		Me.Controls.Add(Me.FlatEdit2)
		Me.Controls.Add(Me.OKButton)
		Me.Controls.Add(Me.Label2)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.Location = New System.Drawing.Point(3, 25)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "FRM_ABOUT"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Dormeto"
		Me.Pict_Alert.ResumeLayout(False)
		Me.Pict_Alert.PerformLayout()
		CType(Me.AlphaImgCtl2, System.ComponentModel.ISupportInitialize).EndInit()
		Me.Pict_Updated.ResumeLayout(False)
		Me.Pict_Updated.PerformLayout()
		CType(Me.AlphaImgCtl1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.Pict_UpdatedAvailable.ResumeLayout(False)
		Me.Pict_UpdatedAvailable.PerformLayout()
		CType(Me.AlphaImgCtl_Update, System.ComponentModel.ISupportInitialize).EndInit()
		Me.Picture1.ResumeLayout(False)
		Me.Picture1.PerformLayout()
		CType(Me.AlphaImgCtl3, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
#End Region

End Class
