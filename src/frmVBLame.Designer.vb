<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmVBLame
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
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
	Public WithEvents cmdEncode As System.Windows.Forms.Button
	Public WithEvents txtDLLMajorVersion As System.Windows.Forms.TextBox
	Public WithEvents txtDLLMinorVersion As System.Windows.Forms.TextBox
	Public WithEvents txtMajorVersion As System.Windows.Forms.TextBox
	Public WithEvents txtMinorVersion As System.Windows.Forms.TextBox
	Public WithEvents txtReleaseDate As System.Windows.Forms.TextBox
	Public WithEvents txtHomePage As System.Windows.Forms.TextBox
	Public WithEvents lblVersionDetails As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Label5 As System.Windows.Forms.Label
	Public WithEvents Label6 As System.Windows.Forms.Label
	Public WithEvents picVersionInfo As System.Windows.Forms.Panel
	Public WithEvents txtSourceFile As System.Windows.Forms.TextBox
	Public WithEvents cmdPickSource As System.Windows.Forms.Button
	Public WithEvents txtOutputMp3File As System.Windows.Forms.TextBox
	Public WithEvents cmdPickMp3File As System.Windows.Forms.Button
	Public WithEvents cboOption As System.Windows.Forms.ComboBox
	Public WithEvents lblEncode As System.Windows.Forms.Label
	Public WithEvents lblSourceFile As System.Windows.Forms.Label
	Public WithEvents lblMp3File As System.Windows.Forms.Label
	Public WithEvents lblPreset As System.Windows.Forms.Label
	Public WithEvents picEncode As System.Windows.Forms.Panel
	Public WithEvents picDisable As System.Windows.Forms.Panel
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmVBLame))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.picDisable = New System.Windows.Forms.Panel
		Me.Label8 = New System.Windows.Forms.Label
		Me.Label7 = New System.Windows.Forms.Label
		Me.cmdEncode = New System.Windows.Forms.Button
		Me.picVersionInfo = New System.Windows.Forms.Panel
		Me.txtDLLMajorVersion = New System.Windows.Forms.TextBox
		Me.txtDLLMinorVersion = New System.Windows.Forms.TextBox
		Me.txtMajorVersion = New System.Windows.Forms.TextBox
		Me.txtMinorVersion = New System.Windows.Forms.TextBox
		Me.txtReleaseDate = New System.Windows.Forms.TextBox
		Me.txtHomePage = New System.Windows.Forms.TextBox
		Me.lblVersionDetails = New System.Windows.Forms.Label
		Me.Label1 = New System.Windows.Forms.Label
		Me.Label2 = New System.Windows.Forms.Label
		Me.Label3 = New System.Windows.Forms.Label
		Me.Label4 = New System.Windows.Forms.Label
		Me.Label5 = New System.Windows.Forms.Label
		Me.Label6 = New System.Windows.Forms.Label
		Me.picEncode = New System.Windows.Forms.Panel
		Me.txtSourceFile = New System.Windows.Forms.TextBox
		Me.cmdPickSource = New System.Windows.Forms.Button
		Me.txtOutputMp3File = New System.Windows.Forms.TextBox
		Me.cmdPickMp3File = New System.Windows.Forms.Button
		Me.cboOption = New System.Windows.Forms.ComboBox
		Me.lblEncode = New System.Windows.Forms.Label
		Me.lblSourceFile = New System.Windows.Forms.Label
		Me.lblMp3File = New System.Windows.Forms.Label
		Me.lblPreset = New System.Windows.Forms.Label
		Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
		Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
		Me.picDisable.SuspendLayout()
		Me.picVersionInfo.SuspendLayout()
		Me.picEncode.SuspendLayout()
		Me.SuspendLayout()
		'
		'picDisable
		'
		Me.picDisable.BackColor = System.Drawing.SystemColors.Control
		Me.picDisable.Controls.Add(Me.Label8)
		Me.picDisable.Controls.Add(Me.Label7)
		Me.picDisable.Controls.Add(Me.cmdEncode)
		Me.picDisable.Controls.Add(Me.picVersionInfo)
		Me.picDisable.Controls.Add(Me.picEncode)
		Me.picDisable.Cursor = System.Windows.Forms.Cursors.Default
		Me.picDisable.ForeColor = System.Drawing.SystemColors.ControlText
		Me.picDisable.Location = New System.Drawing.Point(4, 4)
		Me.picDisable.Name = "picDisable"
		Me.picDisable.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.picDisable.Size = New System.Drawing.Size(425, 321)
		Me.picDisable.TabIndex = 0
		Me.picDisable.TabStop = True
		'
		'Label8
		'
		Me.Label8.AutoSize = True
		Me.Label8.Location = New System.Drawing.Point(4, 301)
		Me.Label8.Name = "Label8"
		Me.Label8.Size = New System.Drawing.Size(251, 13)
		Me.Label8.TabIndex = 27
		Me.Label8.Text = "Based on vbAccelerator LAME MP3 Encoder sample"
		'
		'Label7
		'
		Me.Label7.AutoSize = True
		Me.Label7.Location = New System.Drawing.Point(212, 269)
		Me.Label7.Name = "Label7"
		Me.Label7.Size = New System.Drawing.Size(11, 13)
		Me.Label7.TabIndex = 26
		Me.Label7.Text = "-"
		'
		'cmdEncode
		'
		Me.cmdEncode.BackColor = System.Drawing.SystemColors.Control
		Me.cmdEncode.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdEncode.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdEncode.Location = New System.Drawing.Point(104, 260)
		Me.cmdEncode.Name = "cmdEncode"
		Me.cmdEncode.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdEncode.Size = New System.Drawing.Size(89, 29)
		Me.cmdEncode.TabIndex = 25
		Me.cmdEncode.Text = "&Encode"
		Me.cmdEncode.UseVisualStyleBackColor = False
		'
		'picVersionInfo
		'
		Me.picVersionInfo.BackColor = System.Drawing.SystemColors.Control
		Me.picVersionInfo.Controls.Add(Me.txtDLLMajorVersion)
		Me.picVersionInfo.Controls.Add(Me.txtDLLMinorVersion)
		Me.picVersionInfo.Controls.Add(Me.txtMajorVersion)
		Me.picVersionInfo.Controls.Add(Me.txtMinorVersion)
		Me.picVersionInfo.Controls.Add(Me.txtReleaseDate)
		Me.picVersionInfo.Controls.Add(Me.txtHomePage)
		Me.picVersionInfo.Controls.Add(Me.lblVersionDetails)
		Me.picVersionInfo.Controls.Add(Me.Label1)
		Me.picVersionInfo.Controls.Add(Me.Label2)
		Me.picVersionInfo.Controls.Add(Me.Label3)
		Me.picVersionInfo.Controls.Add(Me.Label4)
		Me.picVersionInfo.Controls.Add(Me.Label5)
		Me.picVersionInfo.Controls.Add(Me.Label6)
		Me.picVersionInfo.Cursor = System.Windows.Forms.Cursors.Default
		Me.picVersionInfo.ForeColor = System.Drawing.SystemColors.ControlText
		Me.picVersionInfo.Location = New System.Drawing.Point(0, 0)
		Me.picVersionInfo.Name = "picVersionInfo"
		Me.picVersionInfo.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.picVersionInfo.Size = New System.Drawing.Size(425, 125)
		Me.picVersionInfo.TabIndex = 11
		Me.picVersionInfo.TabStop = True
		'
		'txtDLLMajorVersion
		'
		Me.txtDLLMajorVersion.AcceptsReturn = True
		Me.txtDLLMajorVersion.BackColor = System.Drawing.SystemColors.Control
		Me.txtDLLMajorVersion.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.txtDLLMajorVersion.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtDLLMajorVersion.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtDLLMajorVersion.Location = New System.Drawing.Point(108, 24)
		Me.txtDLLMajorVersion.MaxLength = 0
		Me.txtDLLMajorVersion.Name = "txtDLLMajorVersion"
		Me.txtDLLMajorVersion.ReadOnly = True
		Me.txtDLLMajorVersion.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtDLLMajorVersion.Size = New System.Drawing.Size(313, 14)
		Me.txtDLLMajorVersion.TabIndex = 17
		Me.txtDLLMajorVersion.Text = "-"
		'
		'txtDLLMinorVersion
		'
		Me.txtDLLMinorVersion.AcceptsReturn = True
		Me.txtDLLMinorVersion.BackColor = System.Drawing.SystemColors.Control
		Me.txtDLLMinorVersion.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.txtDLLMinorVersion.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtDLLMinorVersion.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtDLLMinorVersion.Location = New System.Drawing.Point(108, 40)
		Me.txtDLLMinorVersion.MaxLength = 0
		Me.txtDLLMinorVersion.Name = "txtDLLMinorVersion"
		Me.txtDLLMinorVersion.ReadOnly = True
		Me.txtDLLMinorVersion.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtDLLMinorVersion.Size = New System.Drawing.Size(313, 14)
		Me.txtDLLMinorVersion.TabIndex = 16
		Me.txtDLLMinorVersion.Text = "-"
		'
		'txtMajorVersion
		'
		Me.txtMajorVersion.AcceptsReturn = True
		Me.txtMajorVersion.BackColor = System.Drawing.SystemColors.Control
		Me.txtMajorVersion.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.txtMajorVersion.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtMajorVersion.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtMajorVersion.Location = New System.Drawing.Point(108, 56)
		Me.txtMajorVersion.MaxLength = 0
		Me.txtMajorVersion.Name = "txtMajorVersion"
		Me.txtMajorVersion.ReadOnly = True
		Me.txtMajorVersion.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtMajorVersion.Size = New System.Drawing.Size(313, 14)
		Me.txtMajorVersion.TabIndex = 15
		Me.txtMajorVersion.Text = "-"
		'
		'txtMinorVersion
		'
		Me.txtMinorVersion.AcceptsReturn = True
		Me.txtMinorVersion.BackColor = System.Drawing.SystemColors.Control
		Me.txtMinorVersion.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.txtMinorVersion.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtMinorVersion.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtMinorVersion.Location = New System.Drawing.Point(108, 72)
		Me.txtMinorVersion.MaxLength = 0
		Me.txtMinorVersion.Name = "txtMinorVersion"
		Me.txtMinorVersion.ReadOnly = True
		Me.txtMinorVersion.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtMinorVersion.Size = New System.Drawing.Size(313, 14)
		Me.txtMinorVersion.TabIndex = 14
		Me.txtMinorVersion.Text = "-"
		'
		'txtReleaseDate
		'
		Me.txtReleaseDate.AcceptsReturn = True
		Me.txtReleaseDate.BackColor = System.Drawing.SystemColors.Control
		Me.txtReleaseDate.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.txtReleaseDate.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtReleaseDate.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtReleaseDate.Location = New System.Drawing.Point(108, 88)
		Me.txtReleaseDate.MaxLength = 0
		Me.txtReleaseDate.Name = "txtReleaseDate"
		Me.txtReleaseDate.ReadOnly = True
		Me.txtReleaseDate.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtReleaseDate.Size = New System.Drawing.Size(313, 14)
		Me.txtReleaseDate.TabIndex = 13
		Me.txtReleaseDate.Text = "-"
		'
		'txtHomePage
		'
		Me.txtHomePage.AcceptsReturn = True
		Me.txtHomePage.BackColor = System.Drawing.SystemColors.Control
		Me.txtHomePage.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.txtHomePage.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtHomePage.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtHomePage.Location = New System.Drawing.Point(108, 104)
		Me.txtHomePage.MaxLength = 0
		Me.txtHomePage.Name = "txtHomePage"
		Me.txtHomePage.ReadOnly = True
		Me.txtHomePage.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtHomePage.Size = New System.Drawing.Size(313, 14)
		Me.txtHomePage.TabIndex = 12
		Me.txtHomePage.Text = "-"
		'
		'lblVersionDetails
		'
		Me.lblVersionDetails.BackColor = System.Drawing.SystemColors.ControlDark
		Me.lblVersionDetails.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblVersionDetails.ForeColor = System.Drawing.SystemColors.ControlLight
		Me.lblVersionDetails.Location = New System.Drawing.Point(0, 0)
		Me.lblVersionDetails.Name = "lblVersionDetails"
		Me.lblVersionDetails.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblVersionDetails.Size = New System.Drawing.Size(433, 17)
		Me.lblVersionDetails.TabIndex = 24
		Me.lblVersionDetails.Text = " LAME Encoder Details:"
		'
		'Label1
		'
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(4, 24)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(101, 17)
		Me.Label1.TabIndex = 23
		Me.Label1.Text = "DLL Major Version:"
		'
		'Label2
		'
		Me.Label2.BackColor = System.Drawing.SystemColors.Control
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(4, 40)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(101, 17)
		Me.Label2.TabIndex = 22
		Me.Label2.Text = "DLL Minor Version:"
		'
		'Label3
		'
		Me.Label3.BackColor = System.Drawing.SystemColors.Control
		Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Location = New System.Drawing.Point(4, 56)
		Me.Label3.Name = "Label3"
		Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label3.Size = New System.Drawing.Size(101, 17)
		Me.Label3.TabIndex = 21
		Me.Label3.Text = "Major Version:"
		'
		'Label4
		'
		Me.Label4.BackColor = System.Drawing.SystemColors.Control
		Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label4.Location = New System.Drawing.Point(4, 72)
		Me.Label4.Name = "Label4"
		Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label4.Size = New System.Drawing.Size(101, 17)
		Me.Label4.TabIndex = 20
		Me.Label4.Text = "Minor Version:"
		'
		'Label5
		'
		Me.Label5.BackColor = System.Drawing.SystemColors.Control
		Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label5.Location = New System.Drawing.Point(4, 88)
		Me.Label5.Name = "Label5"
		Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label5.Size = New System.Drawing.Size(101, 17)
		Me.Label5.TabIndex = 19
		Me.Label5.Text = "Release Date:"
		'
		'Label6
		'
		Me.Label6.BackColor = System.Drawing.SystemColors.Control
		Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label6.Location = New System.Drawing.Point(4, 104)
		Me.Label6.Name = "Label6"
		Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label6.Size = New System.Drawing.Size(101, 17)
		Me.Label6.TabIndex = 18
		Me.Label6.Text = "Home Page:"
		'
		'picEncode
		'
		Me.picEncode.BackColor = System.Drawing.SystemColors.Control
		Me.picEncode.Controls.Add(Me.txtSourceFile)
		Me.picEncode.Controls.Add(Me.cmdPickSource)
		Me.picEncode.Controls.Add(Me.txtOutputMp3File)
		Me.picEncode.Controls.Add(Me.cmdPickMp3File)
		Me.picEncode.Controls.Add(Me.cboOption)
		Me.picEncode.Controls.Add(Me.lblEncode)
		Me.picEncode.Controls.Add(Me.lblSourceFile)
		Me.picEncode.Controls.Add(Me.lblMp3File)
		Me.picEncode.Controls.Add(Me.lblPreset)
		Me.picEncode.Cursor = System.Windows.Forms.Cursors.Default
		Me.picEncode.ForeColor = System.Drawing.SystemColors.ControlText
		Me.picEncode.Location = New System.Drawing.Point(0, 140)
		Me.picEncode.Name = "picEncode"
		Me.picEncode.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.picEncode.Size = New System.Drawing.Size(425, 113)
		Me.picEncode.TabIndex = 1
		Me.picEncode.TabStop = True
		'
		'txtSourceFile
		'
		Me.txtSourceFile.AcceptsReturn = True
		Me.txtSourceFile.BackColor = System.Drawing.SystemColors.Window
		Me.txtSourceFile.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtSourceFile.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtSourceFile.Location = New System.Drawing.Point(108, 20)
		Me.txtSourceFile.MaxLength = 0
		Me.txtSourceFile.Name = "txtSourceFile"
		Me.txtSourceFile.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtSourceFile.Size = New System.Drawing.Size(293, 21)
		Me.txtSourceFile.TabIndex = 6
		Me.txtSourceFile.Text = "-"
		'
		'cmdPickSource
		'
		Me.cmdPickSource.BackColor = System.Drawing.SystemColors.Control
		Me.cmdPickSource.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdPickSource.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdPickSource.Location = New System.Drawing.Point(404, 20)
		Me.cmdPickSource.Name = "cmdPickSource"
		Me.cmdPickSource.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdPickSource.Size = New System.Drawing.Size(21, 21)
		Me.cmdPickSource.TabIndex = 5
		Me.cmdPickSource.Text = "..."
		Me.cmdPickSource.UseVisualStyleBackColor = False
		'
		'txtOutputMp3File
		'
		Me.txtOutputMp3File.AcceptsReturn = True
		Me.txtOutputMp3File.BackColor = System.Drawing.SystemColors.Window
		Me.txtOutputMp3File.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtOutputMp3File.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtOutputMp3File.Location = New System.Drawing.Point(108, 44)
		Me.txtOutputMp3File.MaxLength = 0
		Me.txtOutputMp3File.Name = "txtOutputMp3File"
		Me.txtOutputMp3File.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtOutputMp3File.Size = New System.Drawing.Size(293, 21)
		Me.txtOutputMp3File.TabIndex = 4
		Me.txtOutputMp3File.Text = "-"
		'
		'cmdPickMp3File
		'
		Me.cmdPickMp3File.BackColor = System.Drawing.SystemColors.Control
		Me.cmdPickMp3File.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdPickMp3File.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdPickMp3File.Location = New System.Drawing.Point(404, 44)
		Me.cmdPickMp3File.Name = "cmdPickMp3File"
		Me.cmdPickMp3File.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdPickMp3File.Size = New System.Drawing.Size(21, 21)
		Me.cmdPickMp3File.TabIndex = 3
		Me.cmdPickMp3File.Text = "..."
		Me.cmdPickMp3File.UseVisualStyleBackColor = False
		'
		'cboOption
		'
		Me.cboOption.BackColor = System.Drawing.SystemColors.Window
		Me.cboOption.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboOption.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboOption.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboOption.Location = New System.Drawing.Point(108, 84)
		Me.cboOption.Name = "cboOption"
		Me.cboOption.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboOption.Size = New System.Drawing.Size(317, 21)
		Me.cboOption.TabIndex = 2
		'
		'lblEncode
		'
		Me.lblEncode.BackColor = System.Drawing.SystemColors.ControlDark
		Me.lblEncode.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblEncode.ForeColor = System.Drawing.SystemColors.ControlLight
		Me.lblEncode.Location = New System.Drawing.Point(0, 0)
		Me.lblEncode.Name = "lblEncode"
		Me.lblEncode.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblEncode.Size = New System.Drawing.Size(433, 17)
		Me.lblEncode.TabIndex = 10
		Me.lblEncode.Text = " Encode:"
		'
		'lblSourceFile
		'
		Me.lblSourceFile.BackColor = System.Drawing.SystemColors.Control
		Me.lblSourceFile.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblSourceFile.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblSourceFile.Location = New System.Drawing.Point(4, 24)
		Me.lblSourceFile.Name = "lblSourceFile"
		Me.lblSourceFile.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblSourceFile.Size = New System.Drawing.Size(101, 17)
		Me.lblSourceFile.TabIndex = 9
		Me.lblSourceFile.Text = "Source Wave File:"
		'
		'lblMp3File
		'
		Me.lblMp3File.BackColor = System.Drawing.SystemColors.Control
		Me.lblMp3File.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblMp3File.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblMp3File.Location = New System.Drawing.Point(4, 48)
		Me.lblMp3File.Name = "lblMp3File"
		Me.lblMp3File.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblMp3File.Size = New System.Drawing.Size(101, 17)
		Me.lblMp3File.TabIndex = 8
		Me.lblMp3File.Text = "Output Mp3 File:"
		'
		'lblPreset
		'
		Me.lblPreset.BackColor = System.Drawing.SystemColors.Control
		Me.lblPreset.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblPreset.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblPreset.Location = New System.Drawing.Point(4, 88)
		Me.lblPreset.Name = "lblPreset"
		Me.lblPreset.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblPreset.Size = New System.Drawing.Size(101, 17)
		Me.lblPreset.TabIndex = 7
		Me.lblPreset.Text = "Encoding Option:"
		'
		'OpenFileDialog1
		'
		Me.OpenFileDialog1.DefaultExt = "wav"
		Me.OpenFileDialog1.Filter = "Wave Files (*.WAV)|*.WAV|All Files (*.*)|*.*"
		Me.OpenFileDialog1.Title = "Open source file"
		'
		'SaveFileDialog1
		'
		Me.SaveFileDialog1.DefaultExt = "mp3"
		Me.SaveFileDialog1.Filter = "MP3 Files (*.Mp3)|*.MP3|All Files (*.*)|*.*"
		Me.SaveFileDialog1.Title = "Output file"
		'
		'frmVBLame
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(434, 327)
		Me.Controls.Add(Me.picDisable)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(325, 159)
		Me.Name = "frmVBLame"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Text = "MP3 Encoder"
		Me.picDisable.ResumeLayout(False)
		Me.picDisable.PerformLayout()
		Me.picVersionInfo.ResumeLayout(False)
		Me.picVersionInfo.PerformLayout()
		Me.picEncode.ResumeLayout(False)
		Me.picEncode.PerformLayout()
		Me.ResumeLayout(False)

	End Sub
	Friend WithEvents Label7 As System.Windows.Forms.Label
	Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
	Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
	Friend WithEvents Label8 As System.Windows.Forms.Label
#End Region
End Class
