Partial Public Class ScreenshotOptions
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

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
    Friend WithEvents txtSavePath As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents fbdPath As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents cbThumb As System.Windows.Forms.CheckBox
    Friend WithEvents cbRecord As System.Windows.Forms.CheckBox
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents rbPng As System.Windows.Forms.RadioButton
    Friend WithEvents rbPrinter As System.Windows.Forms.RadioButton
    Friend WithEvents JpegQuality As System.Windows.Forms.NumericUpDown
    Friend WithEvents rbCliboard As System.Windows.Forms.RadioButton
    Friend WithEvents cmdSelectPath As System.Windows.Forms.Button
    Friend WithEvents rbJpeg As System.Windows.Forms.RadioButton
    Friend WithEvents RecordRate As System.Windows.Forms.NumericUpDown
    Friend WithEvents rbBmp As System.Windows.Forms.RadioButton
    Friend WithEvents txtThumbSize As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.txtSavePath = New System.Windows.Forms.TextBox()
        Me.cbThumb = New System.Windows.Forms.CheckBox()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cbRecord = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cmdSelectPath = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.JpegQuality = New System.Windows.Forms.NumericUpDown()
        Me.rbPrinter = New System.Windows.Forms.RadioButton()
        Me.rbCliboard = New System.Windows.Forms.RadioButton()
        Me.rbPng = New System.Windows.Forms.RadioButton()
        Me.rbJpeg = New System.Windows.Forms.RadioButton()
        Me.rbBmp = New System.Windows.Forms.RadioButton()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.RecordRate = New System.Windows.Forms.NumericUpDown()
        Me.fbdPath = New System.Windows.Forms.FolderBrowserDialog()
        Me.txtThumbSize = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.JpegQuality, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.RecordRate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtSavePath
        '
        Me.txtSavePath.Location = New System.Drawing.Point(16, 16)
        Me.txtSavePath.Name = "txtSavePath"
        Me.txtSavePath.Size = New System.Drawing.Size(408, 20)
        Me.txtSavePath.TabIndex = 0
        Me.txtSavePath.Text = ""
        '
        'cbThumb
        '
        Me.cbThumb.Location = New System.Drawing.Point(24, 16)
        Me.cbThumb.Name = "cbThumb"
        Me.cbThumb.Size = New System.Drawing.Size(80, 24)
        Me.cbThumb.TabIndex = 5
        Me.cbThumb.Text = "Thumbnail"
        '
        'cmdSave
        '
        Me.cmdSave.Location = New System.Drawing.Point(16, 256)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.TabIndex = 9
        Me.cmdSave.Text = "Save"
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(104, 256)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.TabIndex = 10
        Me.cmdCancel.Text = "Cancel"
        '
        'cbRecord
        '
        Me.cbRecord.Location = New System.Drawing.Point(24, 48)
        Me.cbRecord.Name = "cbRecord"
        Me.cbRecord.Size = New System.Drawing.Size(64, 24)
        Me.cbRecord.TabIndex = 11
        Me.cbRecord.Text = "Record"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cmdSelectPath)
        Me.GroupBox1.Controls.Add(Me.txtSavePath)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(536, 56)
        Me.GroupBox1.TabIndex = 12
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Save Path"
        '
        'cmdSelectPath
        '
        Me.cmdSelectPath.Location = New System.Drawing.Point(440, 16)
        Me.cmdSelectPath.Name = "cmdSelectPath"
        Me.cmdSelectPath.TabIndex = 1
        Me.cmdSelectPath.Text = "Select"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.JpegQuality)
        Me.GroupBox2.Controls.Add(Me.rbPrinter)
        Me.GroupBox2.Controls.Add(Me.rbCliboard)
        Me.GroupBox2.Controls.Add(Me.rbPng)
        Me.GroupBox2.Controls.Add(Me.rbJpeg)
        Me.GroupBox2.Controls.Add(Me.rbBmp)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 64)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(536, 88)
        Me.GroupBox2.TabIndex = 13
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Output Format"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(88, 56)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 23)
        Me.Label1.TabIndex = 15
        Me.Label1.Text = "Quality (Jpeg)"
        '
        'JpegQuality
        '
        Me.JpegQuality.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.JpegQuality.Location = New System.Drawing.Point(168, 56)
        Me.JpegQuality.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.JpegQuality.Name = "JpegQuality"
        Me.JpegQuality.ReadOnly = True
        Me.JpegQuality.TabIndex = 14
        Me.JpegQuality.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'rbPrinter
        '
        Me.rbPrinter.Location = New System.Drawing.Point(424, 16)
        Me.rbPrinter.Name = "rbPrinter"
        Me.rbPrinter.TabIndex = 13
        Me.rbPrinter.Text = "Printer"
        '
        'rbCliboard
        '
        Me.rbCliboard.Location = New System.Drawing.Point(320, 16)
        Me.rbCliboard.Name = "rbCliboard"
        Me.rbCliboard.TabIndex = 12
        Me.rbCliboard.Text = "Clipboard"
        '
        'rbPng
        '
        Me.rbPng.Location = New System.Drawing.Point(224, 16)
        Me.rbPng.Name = "rbPng"
        Me.rbPng.TabIndex = 11
        Me.rbPng.Text = "Png"
        '
        'rbJpeg
        '
        Me.rbJpeg.Location = New System.Drawing.Point(120, 16)
        Me.rbJpeg.Name = "rbJpeg"
        Me.rbJpeg.TabIndex = 10
        Me.rbJpeg.Text = "Jpeg"
        '
        'rbBmp
        '
        Me.rbBmp.Checked = True
        Me.rbBmp.Location = New System.Drawing.Point(16, 16)
        Me.rbBmp.Name = "rbBmp"
        Me.rbBmp.TabIndex = 9
        Me.rbBmp.TabStop = True
        Me.rbBmp.Text = "Bmp"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Controls.Add(Me.txtThumbSize)
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Controls.Add(Me.RecordRate)
        Me.GroupBox3.Controls.Add(Me.cbThumb)
        Me.GroupBox3.Controls.Add(Me.cbRecord)
        Me.GroupBox3.Location = New System.Drawing.Point(8, 152)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(536, 96)
        Me.GroupBox3.TabIndex = 14
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Misc"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(152, 49)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(104, 16)
        Me.Label2.TabIndex = 13
        Me.Label2.Text = "Record rate (seg)"
        '
        'RecordRate
        '
        Me.RecordRate.Location = New System.Drawing.Point(264, 47)
        Me.RecordRate.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.RecordRate.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.RecordRate.Name = "RecordRate"
        Me.RecordRate.ReadOnly = True
        Me.RecordRate.Size = New System.Drawing.Size(64, 20)
        Me.RecordRate.TabIndex = 12
        Me.RecordRate.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'txtThumbSize
        '
        Me.txtThumbSize.Location = New System.Drawing.Point(264, 18)
        Me.txtThumbSize.Name = "txtThumbSize"
        Me.txtThumbSize.Size = New System.Drawing.Size(64, 20)
        Me.txtThumbSize.TabIndex = 14
        Me.txtThumbSize.Text = "100"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(152, 20)
        Me.Label4.Name = "Label4"
        Me.Label4.TabIndex = 15
        Me.Label4.Text = "Thumb. Max Size"
        '
        'LinkLabel1
        '
        Me.LinkLabel1.Location = New System.Drawing.Point(352, 264)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(152, 16)
        Me.LinkLabel1.TabIndex = 15
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "http://www.sample-author.example"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(272, 264)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(72, 16)
        Me.Label3.TabIndex = 16
        Me.Label3.Text = "Sam Taylor"
        '
        'ScreenshotOptions
        '
        Me.AcceptButton = Me.cmdSave
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(554, 287)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdSave)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ScreenshotOptions"
        Me.Text = "Screenshot Options by Sam Taylor"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.JpegQuality, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.RecordRate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
