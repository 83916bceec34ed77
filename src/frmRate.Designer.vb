Partial Class frmRate
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnSet As System.Windows.Forms.Button
    Friend WithEvents btnAuto As System.Windows.Forms.Button
    Friend WithEvents grpSeg As System.Windows.Forms.GroupBox
    Friend WithEvents lblSegEMP As System.Windows.Forms.Label
    Friend WithEvents lblSegBMP As System.Windows.Forms.Label
    Friend WithEvents lblDir As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents grpRd As System.Windows.Forms.GroupBox
    Friend WithEvents lblRdEMP As System.Windows.Forms.Label
    Friend WithEvents lblRdBMP As System.Windows.Forms.Label
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents lblNum As System.Windows.Forms.Label
    Friend WithEvents lbl4 As System.Windows.Forms.Label
    Friend WithEvents lbl3 As System.Windows.Forms.Label
    Friend WithEvents lbl1 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents dtpDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents cmnButton As System.Windows.Forms.ContextMenu
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents imgArrows As System.Windows.Forms.ImageList
    Friend WithEvents mnuResetAll As System.Windows.Forms.MenuItem
    Friend WithEvents txtComment As System.Windows.Forms.TextBox
    Friend WithEvents chkCore As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents nudInc As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lnkPrevPSC As System.Windows.Forms.LinkLabel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents pnlDMI As System.Windows.Forms.Panel
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents btnHold As System.Windows.Forms.Button
    Friend WithEvents btnPD As System.Windows.Forms.Button
    Friend WithEvents lblCurrentDist As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btnRun As System.Windows.Forms.Button
    Friend WithEvents btnRunHold As System.Windows.Forms.Button
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents lblLastRecognized As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents picSpeech As System.Windows.Forms.PictureBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents imgSpeech As System.Windows.Forms.ImageList
    Friend WithEvents Panel11 As System.Windows.Forms.Panel
    Friend WithEvents Panel10 As System.Windows.Forms.Panel
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents pnlHotKeySpacer As System.Windows.Forms.Panel
    Friend WithEvents imgHotKeys As System.Windows.Forms.ImageList
    Friend WithEvents pnlDMIspacer As System.Windows.Forms.Panel
    Friend WithEvents pnlHotKey As System.Windows.Forms.Panel
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents btnHotKeys As System.Windows.Forms.Button
    Friend WithEvents lblAudioState As System.Windows.Forms.Label
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents lblTotal As System.Windows.Forms.Label
    Friend WithEvents lblTotalCaption As System.Windows.Forms.Label
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblPSC As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents btnResetLength As System.Windows.Forms.Button
    Friend WithEvents btn300 As System.Windows.Forms.Button
    Friend WithEvents btn200 As System.Windows.Forms.Button
    Friend WithEvents btn100 As System.Windows.Forms.Button
    Friend WithEvents btn50 As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRate))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.btnSet = New System.Windows.Forms.Button
        Me.btnAuto = New System.Windows.Forms.Button
        Me.grpSeg = New System.Windows.Forms.GroupBox
        Me.lblSegEMP = New System.Windows.Forms.Label
        Me.lblSegBMP = New System.Windows.Forms.Label
        Me.lblDir = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.grpRd = New System.Windows.Forms.GroupBox
        Me.lblRdEMP = New System.Windows.Forms.Label
        Me.lblRdBMP = New System.Windows.Forms.Label
        Me.lblName = New System.Windows.Forms.Label
        Me.lblNum = New System.Windows.Forms.Label
        Me.lbl4 = New System.Windows.Forms.Label
        Me.lbl3 = New System.Windows.Forms.Label
        Me.lbl1 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.dtpDate = New System.Windows.Forms.DateTimePicker
        Me.cmnButton = New System.Windows.Forms.ContextMenu
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.mnuResetAll = New System.Windows.Forms.MenuItem
        Me.imgArrows = New System.Windows.Forms.ImageList(Me.components)
        Me.txtComment = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.chkCore = New System.Windows.Forms.CheckBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.nudInc = New System.Windows.Forms.NumericUpDown
        Me.Label2 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label12 = New System.Windows.Forms.Label
        Me.Panel11 = New System.Windows.Forms.Panel
        Me.Panel10 = New System.Windows.Forms.Panel
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.btn300 = New System.Windows.Forms.Button
        Me.btn200 = New System.Windows.Forms.Button
        Me.btn100 = New System.Windows.Forms.Button
        Me.btn50 = New System.Windows.Forms.Button
        Me.btnResetLength = New System.Windows.Forms.Button
        Me.Panel9 = New System.Windows.Forms.Panel
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.lblAudioState = New System.Windows.Forms.Label
        Me.lblLastRecognized = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.picSpeech = New System.Windows.Forms.PictureBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.pnlDMI = New System.Windows.Forms.Panel
        Me.btnRun = New System.Windows.Forms.Button
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.btnHold = New System.Windows.Forms.Button
        Me.btnPD = New System.Windows.Forms.Button
        Me.lblCurrentDist = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.lnkPrevPSC = New System.Windows.Forms.LinkLabel
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.btnClose = New System.Windows.Forms.Button
        Me.btnRunHold = New System.Windows.Forms.Button
        Me.imgSpeech = New System.Windows.Forms.ImageList(Me.components)
        Me.Panel7 = New System.Windows.Forms.Panel
        Me.pnlDMIspacer = New System.Windows.Forms.Panel
        Me.pnlHotKey = New System.Windows.Forms.Panel
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.btnHotKeys = New System.Windows.Forms.Button
        Me.imgHotKeys = New System.Windows.Forms.ImageList(Me.components)
        Me.pnlHotKeySpacer = New System.Windows.Forms.Panel
        Me.Panel8 = New System.Windows.Forms.Panel
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.lblTotal = New System.Windows.Forms.Label
        Me.lblTotalCaption = New System.Windows.Forms.Label
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.Label4 = New System.Windows.Forms.Label
        Me.lblPSC = New System.Windows.Forms.Label
        Me.GroupBox1.SuspendLayout()
        Me.grpSeg.SuspendLayout()
        Me.grpRd.SuspendLayout()
        CType(Me.nudInc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel11.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.Panel6.SuspendLayout()
        CType(Me.picSpeech, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlDMI.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.pnlHotKey.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox1.Controls.Add(Me.btnSet)
        Me.GroupBox1.Controls.Add(Me.btnAuto)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(6, 209)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(175, 72)
        Me.GroupBox1.TabIndex = 67
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Next Segment"
        '
        'btnSet
        '
        Me.btnSet.BackColor = System.Drawing.Color.Red
        Me.btnSet.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSet.ForeColor = System.Drawing.Color.White
        Me.btnSet.Location = New System.Drawing.Point(8, 40)
        Me.btnSet.Name = "btnSet"
        Me.btnSet.Size = New System.Drawing.Size(152, 23)
        Me.btnSet.TabIndex = 29
        Me.btnSet.Text = "SAVE / SET NEXT BMP"
        Me.btnSet.UseVisualStyleBackColor = False
        '
        'btnAuto
        '
        Me.btnAuto.BackColor = System.Drawing.Color.Green
        Me.btnAuto.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAuto.ForeColor = System.Drawing.Color.White
        Me.btnAuto.Location = New System.Drawing.Point(8, 16)
        Me.btnAuto.Name = "btnAuto"
        Me.btnAuto.Size = New System.Drawing.Size(152, 23)
        Me.btnAuto.TabIndex = 28
        Me.btnAuto.Text = "SAVE / AUTO NEXT"
        Me.btnAuto.UseVisualStyleBackColor = False
        '
        'grpSeg
        '
        Me.grpSeg.BackColor = System.Drawing.SystemColors.Control
        Me.grpSeg.Controls.Add(Me.lblSegEMP)
        Me.grpSeg.Controls.Add(Me.lblSegBMP)
        Me.grpSeg.Controls.Add(Me.lblDir)
        Me.grpSeg.Controls.Add(Me.Label14)
        Me.grpSeg.Controls.Add(Me.Label15)
        Me.grpSeg.Controls.Add(Me.Label16)
        Me.grpSeg.Dock = System.Windows.Forms.DockStyle.Top
        Me.grpSeg.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpSeg.Location = New System.Drawing.Point(6, 121)
        Me.grpSeg.Name = "grpSeg"
        Me.grpSeg.Size = New System.Drawing.Size(175, 88)
        Me.grpSeg.TabIndex = 66
        Me.grpSeg.TabStop = False
        Me.grpSeg.Text = "Current Segment"
        '
        'lblSegEMP
        '
        Me.lblSegEMP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSegEMP.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSegEMP.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSegEMP.Location = New System.Drawing.Point(64, 48)
        Me.lblSegEMP.Name = "lblSegEMP"
        Me.lblSegEMP.Size = New System.Drawing.Size(96, 16)
        Me.lblSegEMP.TabIndex = 7
        '
        'lblSegBMP
        '
        Me.lblSegBMP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSegBMP.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSegBMP.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSegBMP.Location = New System.Drawing.Point(64, 32)
        Me.lblSegBMP.Name = "lblSegBMP"
        Me.lblSegBMP.Size = New System.Drawing.Size(96, 16)
        Me.lblSegBMP.TabIndex = 6
        '
        'lblDir
        '
        Me.lblDir.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDir.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDir.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDir.Location = New System.Drawing.Point(64, 16)
        Me.lblDir.Name = "lblDir"
        Me.lblDir.Size = New System.Drawing.Size(96, 16)
        Me.lblDir.TabIndex = 5
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(8, 48)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(56, 16)
        Me.Label14.TabIndex = 3
        Me.Label14.Text = "EMP:"
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(8, 32)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(56, 16)
        Me.Label15.TabIndex = 2
        Me.Label15.Text = "BMP:"
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(8, 16)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(56, 16)
        Me.Label16.TabIndex = 1
        Me.Label16.Text = "Lane:"
        '
        'grpRd
        '
        Me.grpRd.BackColor = System.Drawing.SystemColors.Control
        Me.grpRd.Controls.Add(Me.lblRdEMP)
        Me.grpRd.Controls.Add(Me.lblRdBMP)
        Me.grpRd.Controls.Add(Me.lblName)
        Me.grpRd.Controls.Add(Me.lblNum)
        Me.grpRd.Controls.Add(Me.lbl4)
        Me.grpRd.Controls.Add(Me.lbl3)
        Me.grpRd.Controls.Add(Me.lbl1)
        Me.grpRd.Dock = System.Windows.Forms.DockStyle.Top
        Me.grpRd.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpRd.Location = New System.Drawing.Point(6, 33)
        Me.grpRd.Name = "grpRd"
        Me.grpRd.Size = New System.Drawing.Size(175, 88)
        Me.grpRd.TabIndex = 65
        Me.grpRd.TabStop = False
        Me.grpRd.Text = "Current Road"
        '
        'lblRdEMP
        '
        Me.lblRdEMP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblRdEMP.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRdEMP.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRdEMP.Location = New System.Drawing.Point(64, 64)
        Me.lblRdEMP.Name = "lblRdEMP"
        Me.lblRdEMP.Size = New System.Drawing.Size(96, 16)
        Me.lblRdEMP.TabIndex = 7
        '
        'lblRdBMP
        '
        Me.lblRdBMP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblRdBMP.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRdBMP.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRdBMP.Location = New System.Drawing.Point(64, 48)
        Me.lblRdBMP.Name = "lblRdBMP"
        Me.lblRdBMP.Size = New System.Drawing.Size(96, 16)
        Me.lblRdBMP.TabIndex = 6
        '
        'lblName
        '
        Me.lblName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblName.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblName.Location = New System.Drawing.Point(8, 32)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(152, 16)
        Me.lblName.TabIndex = 5
        '
        'lblNum
        '
        Me.lblNum.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblNum.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNum.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNum.Location = New System.Drawing.Point(64, 16)
        Me.lblNum.Name = "lblNum"
        Me.lblNum.Size = New System.Drawing.Size(96, 16)
        Me.lblNum.TabIndex = 4
        '
        'lbl4
        '
        Me.lbl4.BackColor = System.Drawing.Color.Transparent
        Me.lbl4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl4.Location = New System.Drawing.Point(8, 64)
        Me.lbl4.Name = "lbl4"
        Me.lbl4.Size = New System.Drawing.Size(56, 16)
        Me.lbl4.TabIndex = 3
        Me.lbl4.Text = "EMP:"
        '
        'lbl3
        '
        Me.lbl3.BackColor = System.Drawing.Color.Transparent
        Me.lbl3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl3.Location = New System.Drawing.Point(8, 48)
        Me.lbl3.Name = "lbl3"
        Me.lbl3.Size = New System.Drawing.Size(56, 16)
        Me.lbl3.TabIndex = 2
        Me.lbl3.Text = "BMP:"
        '
        'lbl1
        '
        Me.lbl1.BackColor = System.Drawing.Color.Transparent
        Me.lbl1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl1.Location = New System.Drawing.Point(8, 16)
        Me.lbl1.Name = "lbl1"
        Me.lbl1.Size = New System.Drawing.Size(56, 16)
        Me.lbl1.TabIndex = 0
        Me.lbl1.Text = "Rd#:"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(3, 5)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(34, 14)
        Me.Label11.TabIndex = 64
        Me.Label11.Text = "Date:"
        '
        'dtpDate
        '
        Me.dtpDate.Checked = False
        Me.dtpDate.CustomFormat = "MM/dd/yyyy"
        Me.dtpDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDate.Location = New System.Drawing.Point(43, 3)
        Me.dtpDate.Name = "dtpDate"
        Me.dtpDate.Size = New System.Drawing.Size(105, 20)
        Me.dtpDate.TabIndex = 63
        '
        'cmnButton
        '
        Me.cmnButton.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem1, Me.mnuResetAll})
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 0
        Me.MenuItem1.Text = "Reset Total"
        '
        'mnuResetAll
        '
        Me.mnuResetAll.Index = 1
        Me.mnuResetAll.Text = "Reset All"
        '
        'imgArrows
        '
        Me.imgArrows.ImageStream = CType(resources.GetObject("imgArrows.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgArrows.TransparentColor = System.Drawing.Color.Transparent
        Me.imgArrows.Images.SetKeyName(0, "")
        Me.imgArrows.Images.SetKeyName(1, "")
        '
        'txtComment
        '
        Me.txtComment.Location = New System.Drawing.Point(3, 18)
        Me.txtComment.MaxLength = 255
        Me.txtComment.Multiline = True
        Me.txtComment.Name = "txtComment"
        Me.txtComment.Size = New System.Drawing.Size(168, 73)
        Me.txtComment.TabIndex = 78
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(3, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(168, 16)
        Me.Label3.TabIndex = 81
        Me.Label3.Text = "Comments:"
        '
        'chkCore
        '
        Me.chkCore.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCore.Location = New System.Drawing.Point(6, 6)
        Me.chkCore.Name = "chkCore"
        Me.chkCore.Size = New System.Drawing.Size(164, 24)
        Me.chkCore.TabIndex = 80
        Me.chkCore.Text = "Core Distresses Only"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(3, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(168, 16)
        Me.Label1.TabIndex = 69
        Me.Label1.Text = "Distress Length Increment:"
        '
        'nudInc
        '
        Me.nudInc.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudInc.Location = New System.Drawing.Point(3, 16)
        Me.nudInc.Maximum = New Decimal(New Integer() {300, 0, 0, 0})
        Me.nudInc.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudInc.Name = "nudInc"
        Me.nudInc.Size = New System.Drawing.Size(58, 26)
        Me.nudInc.TabIndex = 70
        Me.nudInc.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(63, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(32, 24)
        Me.Label2.TabIndex = 71
        Me.Label2.Text = "FT"
        '
        'Panel1
        '
        Me.Panel1.AutoScroll = True
        Me.Panel1.Controls.Add(Me.Label12)
        Me.Panel1.Controls.Add(Me.Panel11)
        Me.Panel1.Controls.Add(Me.Panel10)
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Controls.Add(Me.grpSeg)
        Me.Panel1.Controls.Add(Me.grpRd)
        Me.Panel1.Controls.Add(Me.Panel9)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Padding = New System.Windows.Forms.Padding(6)
        Me.Panel1.Size = New System.Drawing.Size(187, 575)
        Me.Panel1.TabIndex = 82
        '
        'Label12
        '
        Me.Label12.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(6, 505)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(175, 48)
        Me.Label12.TabIndex = 85
        Me.Label12.Text = "Note:  Right click distress button to reset amount of distress"
        '
        'Panel11
        '
        Me.Panel11.Controls.Add(Me.Label3)
        Me.Panel11.Controls.Add(Me.txtComment)
        Me.Panel11.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel11.Location = New System.Drawing.Point(6, 409)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(175, 96)
        Me.Panel11.TabIndex = 84
        '
        'Panel10
        '
        Me.Panel10.Controls.Add(Me.GroupBox2)
        Me.Panel10.Controls.Add(Me.btnResetLength)
        Me.Panel10.Controls.Add(Me.Label1)
        Me.Panel10.Controls.Add(Me.nudInc)
        Me.Panel10.Controls.Add(Me.Label2)
        Me.Panel10.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel10.Location = New System.Drawing.Point(6, 281)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(175, 128)
        Me.Panel10.TabIndex = 83
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.btn300)
        Me.GroupBox2.Controls.Add(Me.btn200)
        Me.GroupBox2.Controls.Add(Me.btn100)
        Me.GroupBox2.Controls.Add(Me.btn50)
        Me.GroupBox2.Location = New System.Drawing.Point(6, 45)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(165, 77)
        Me.GroupBox2.TabIndex = 73
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Quick Select"
        '
        'btn300
        '
        Me.btn300.Location = New System.Drawing.Point(57, 48)
        Me.btn300.Name = "btn300"
        Me.btn300.Size = New System.Drawing.Size(45, 23)
        Me.btn300.TabIndex = 3
        Me.btn300.Text = "300"
        Me.btn300.UseVisualStyleBackColor = True
        '
        'btn200
        '
        Me.btn200.Location = New System.Drawing.Point(6, 48)
        Me.btn200.Name = "btn200"
        Me.btn200.Size = New System.Drawing.Size(45, 23)
        Me.btn200.TabIndex = 2
        Me.btn200.Text = "200"
        Me.btn200.UseVisualStyleBackColor = True
        '
        'btn100
        '
        Me.btn100.Location = New System.Drawing.Point(57, 19)
        Me.btn100.Name = "btn100"
        Me.btn100.Size = New System.Drawing.Size(45, 23)
        Me.btn100.TabIndex = 1
        Me.btn100.Text = "100"
        Me.btn100.UseVisualStyleBackColor = True
        '
        'btn50
        '
        Me.btn50.Location = New System.Drawing.Point(6, 19)
        Me.btn50.Name = "btn50"
        Me.btn50.Size = New System.Drawing.Size(45, 23)
        Me.btn50.TabIndex = 0
        Me.btn50.Text = "50"
        Me.btn50.UseVisualStyleBackColor = True
        '
        'btnResetLength
        '
        Me.btnResetLength.Location = New System.Drawing.Point(102, 16)
        Me.btnResetLength.Name = "btnResetLength"
        Me.btnResetLength.Size = New System.Drawing.Size(58, 23)
        Me.btnResetLength.TabIndex = 72
        Me.btnResetLength.Text = "default"
        Me.btnResetLength.UseVisualStyleBackColor = True
        '
        'Panel9
        '
        Me.Panel9.Controls.Add(Me.Label11)
        Me.Panel9.Controls.Add(Me.dtpDate)
        Me.Panel9.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel9.Location = New System.Drawing.Point(6, 6)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(175, 27)
        Me.Panel9.TabIndex = 82
        '
        'Panel6
        '
        Me.Panel6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel6.Controls.Add(Me.lblAudioState)
        Me.Panel6.Controls.Add(Me.lblLastRecognized)
        Me.Panel6.Controls.Add(Me.Label9)
        Me.Panel6.Controls.Add(Me.picSpeech)
        Me.Panel6.Controls.Add(Me.Label8)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel6.Location = New System.Drawing.Point(6, 121)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(176, 127)
        Me.Panel6.TabIndex = 83
        Me.Panel6.Visible = False
        '
        'lblAudioState
        '
        Me.lblAudioState.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblAudioState.Location = New System.Drawing.Point(3, 104)
        Me.lblAudioState.Name = "lblAudioState"
        Me.lblAudioState.Size = New System.Drawing.Size(168, 20)
        Me.lblAudioState.TabIndex = 5
        '
        'lblLastRecognized
        '
        Me.lblLastRecognized.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLastRecognized.Location = New System.Drawing.Point(3, 84)
        Me.lblLastRecognized.Name = "lblLastRecognized"
        Me.lblLastRecognized.Size = New System.Drawing.Size(168, 20)
        Me.lblLastRecognized.TabIndex = 4
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(13, 70)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(143, 14)
        Me.Label9.TabIndex = 3
        Me.Label9.Text = "Last Recognized Phrase:"
        '
        'picSpeech
        '
        Me.picSpeech.Location = New System.Drawing.Point(60, 19)
        Me.picSpeech.Name = "picSpeech"
        Me.picSpeech.Size = New System.Drawing.Size(48, 48)
        Me.picSpeech.TabIndex = 2
        Me.picSpeech.TabStop = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(27, 2)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(116, 14)
        Me.Label8.TabIndex = 1
        Me.Label8.Text = "Speech Recognition"
        '
        'pnlDMI
        '
        Me.pnlDMI.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlDMI.Controls.Add(Me.btnRun)
        Me.pnlDMI.Controls.Add(Me.Label7)
        Me.pnlDMI.Controls.Add(Me.Label6)
        Me.pnlDMI.Controls.Add(Me.btnHold)
        Me.pnlDMI.Controls.Add(Me.btnPD)
        Me.pnlDMI.Controls.Add(Me.lblCurrentDist)
        Me.pnlDMI.Controls.Add(Me.Label5)
        Me.pnlDMI.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlDMI.Location = New System.Drawing.Point(6, 390)
        Me.pnlDMI.Name = "pnlDMI"
        Me.pnlDMI.Size = New System.Drawing.Size(176, 182)
        Me.pnlDMI.TabIndex = 82
        Me.pnlDMI.Visible = False
        '
        'btnRun
        '
        Me.btnRun.Location = New System.Drawing.Point(62, 27)
        Me.btnRun.Name = "btnRun"
        Me.btnRun.Size = New System.Drawing.Size(46, 23)
        Me.btnRun.TabIndex = 6
        Me.btnRun.Text = "Run"
        Me.btnRun.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(8, 86)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(155, 85)
        Me.Label7.TabIndex = 5
        Me.Label7.Text = "Note:  DMI is locked (flashes remote on screen) when rating with VisRate.  DMI sh" & _
            "ould unlock after closing rating form.  If not, turn DMI off and back on to unlo" & _
            "ck."
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(8, 53)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(155, 33)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "Shortcut:  F4 key on keyboard will toggle Run/Hold"
        '
        'btnHold
        '
        Me.btnHold.Location = New System.Drawing.Point(114, 27)
        Me.btnHold.Name = "btnHold"
        Me.btnHold.Size = New System.Drawing.Size(46, 23)
        Me.btnHold.TabIndex = 3
        Me.btnHold.Text = "Hold"
        Me.btnHold.UseVisualStyleBackColor = True
        '
        'btnPD
        '
        Me.btnPD.Location = New System.Drawing.Point(10, 27)
        Me.btnPD.Name = "btnPD"
        Me.btnPD.Size = New System.Drawing.Size(46, 23)
        Me.btnPD.TabIndex = 2
        Me.btnPD.Text = "PD"
        Me.btnPD.UseVisualStyleBackColor = True
        '
        'lblCurrentDist
        '
        Me.lblCurrentDist.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCurrentDist.Location = New System.Drawing.Point(89, 3)
        Me.lblCurrentDist.Name = "lblCurrentDist"
        Me.lblCurrentDist.Size = New System.Drawing.Size(74, 21)
        Me.lblCurrentDist.TabIndex = 1
        Me.lblCurrentDist.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(3, 4)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(80, 14)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "DMI Distance:"
        '
        'lnkPrevPSC
        '
        Me.lnkPrevPSC.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lnkPrevPSC.AutoSize = True
        Me.lnkPrevPSC.Location = New System.Drawing.Point(2, 93)
        Me.lnkPrevPSC.Name = "lnkPrevPSC"
        Me.lnkPrevPSC.Size = New System.Drawing.Size(78, 14)
        Me.lnkPrevPSC.TabIndex = 76
        Me.lnkPrevPSC.TabStop = True
        Me.lnkPrevPSC.Text = "Previous PSCs"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.btnClose)
        Me.Panel3.Controls.Add(Me.chkCore)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel3.Location = New System.Drawing.Point(187, 539)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(468, 36)
        Me.Panel3.TabIndex = 84
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.Location = New System.Drawing.Point(412, 6)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(53, 26)
        Me.btnClose.TabIndex = 81
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnRunHold
        '
        Me.btnRunHold.Location = New System.Drawing.Point(117, 28)
        Me.btnRunHold.Name = "btnRunHold"
        Me.btnRunHold.Size = New System.Drawing.Size(46, 23)
        Me.btnRunHold.TabIndex = 3
        Me.btnRunHold.Text = "Hold"
        Me.btnRunHold.UseVisualStyleBackColor = True
        '
        'imgSpeech
        '
        Me.imgSpeech.ImageStream = CType(resources.GetObject("imgSpeech.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgSpeech.TransparentColor = System.Drawing.Color.Transparent
        Me.imgSpeech.Images.SetKeyName(0, "sound_on.png")
        Me.imgSpeech.Images.SetKeyName(1, "sound_on_invert.png")
        Me.imgSpeech.Images.SetKeyName(2, "sound_off.png")
        Me.imgSpeech.Images.SetKeyName(3, "sound_off_invert.png")
        '
        'Panel7
        '
        Me.Panel7.Controls.Add(Me.pnlDMI)
        Me.Panel7.Controls.Add(Me.pnlDMIspacer)
        Me.Panel7.Controls.Add(Me.pnlHotKey)
        Me.Panel7.Controls.Add(Me.pnlHotKeySpacer)
        Me.Panel7.Controls.Add(Me.Panel6)
        Me.Panel7.Controls.Add(Me.Panel8)
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel7.Location = New System.Drawing.Point(655, 0)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Padding = New System.Windows.Forms.Padding(6)
        Me.Panel7.Size = New System.Drawing.Size(188, 575)
        Me.Panel7.TabIndex = 85
        '
        'pnlDMIspacer
        '
        Me.pnlDMIspacer.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlDMIspacer.Location = New System.Drawing.Point(6, 384)
        Me.pnlDMIspacer.Name = "pnlDMIspacer"
        Me.pnlDMIspacer.Size = New System.Drawing.Size(176, 6)
        Me.pnlDMIspacer.TabIndex = 90
        '
        'pnlHotKey
        '
        Me.pnlHotKey.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlHotKey.Controls.Add(Me.Label13)
        Me.pnlHotKey.Controls.Add(Me.Label10)
        Me.pnlHotKey.Controls.Add(Me.btnHotKeys)
        Me.pnlHotKey.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlHotKey.Location = New System.Drawing.Point(6, 254)
        Me.pnlHotKey.Name = "pnlHotKey"
        Me.pnlHotKey.Size = New System.Drawing.Size(176, 130)
        Me.pnlHotKey.TabIndex = 89
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(6, 64)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(163, 65)
        Me.Label13.TabIndex = 89
        Me.Label13.Text = "Note:  Hot keys can be set in Properties found under Edit menu (must be done prio" & _
            "r to opening rating form)"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(3, 23)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(115, 18)
        Me.Label10.TabIndex = 88
        Me.Label10.Text = "Hot Key Status:"
        '
        'btnHotKeys
        '
        Me.btnHotKeys.ImageIndex = 0
        Me.btnHotKeys.ImageList = Me.imgHotKeys
        Me.btnHotKeys.Location = New System.Drawing.Point(121, 7)
        Me.btnHotKeys.Name = "btnHotKeys"
        Me.btnHotKeys.Size = New System.Drawing.Size(51, 54)
        Me.btnHotKeys.TabIndex = 87
        Me.btnHotKeys.UseVisualStyleBackColor = True
        '
        'imgHotKeys
        '
        Me.imgHotKeys.ImageStream = CType(resources.GetObject("imgHotKeys.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgHotKeys.TransparentColor = System.Drawing.Color.Transparent
        Me.imgHotKeys.Images.SetKeyName(0, "hot_keys_on.png")
        Me.imgHotKeys.Images.SetKeyName(1, "hot_keys_off.png")
        '
        'pnlHotKeySpacer
        '
        Me.pnlHotKeySpacer.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlHotKeySpacer.Location = New System.Drawing.Point(6, 248)
        Me.pnlHotKeySpacer.Name = "pnlHotKeySpacer"
        Me.pnlHotKeySpacer.Size = New System.Drawing.Size(176, 6)
        Me.pnlHotKeySpacer.TabIndex = 84
        '
        'Panel8
        '
        Me.Panel8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel8.Controls.Add(Me.lnkPrevPSC)
        Me.Panel8.Controls.Add(Me.Panel5)
        Me.Panel8.Controls.Add(Me.Panel4)
        Me.Panel8.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel8.Location = New System.Drawing.Point(6, 6)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(176, 115)
        Me.Panel8.TabIndex = 91
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.lblTotal)
        Me.Panel5.Controls.Add(Me.lblTotalCaption)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel5.Location = New System.Drawing.Point(0, 29)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(174, 61)
        Me.Panel5.TabIndex = 79
        '
        'lblTotal
        '
        Me.lblTotal.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblTotal.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotal.Location = New System.Drawing.Point(0, 20)
        Me.lblTotal.Name = "lblTotal"
        Me.lblTotal.Size = New System.Drawing.Size(174, 33)
        Me.lblTotal.TabIndex = 77
        Me.lblTotal.Text = "%"
        Me.lblTotal.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTotalCaption
        '
        Me.lblTotalCaption.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblTotalCaption.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalCaption.Location = New System.Drawing.Point(0, 0)
        Me.lblTotalCaption.Name = "lblTotalCaption"
        Me.lblTotalCaption.Padding = New System.Windows.Forms.Padding(0, 6, 0, 0)
        Me.lblTotalCaption.Size = New System.Drawing.Size(174, 20)
        Me.lblTotalCaption.TabIndex = 76
        Me.lblTotalCaption.Text = "Distress Total:"
        Me.lblTotalCaption.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.Label4)
        Me.Panel4.Controls.Add(Me.lblPSC)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel4.Location = New System.Drawing.Point(0, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(174, 29)
        Me.Panel4.TabIndex = 78
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(3, 2)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(39, 23)
        Me.Label4.TabIndex = 75
        Me.Label4.Text = "PSC:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPSC
        '
        Me.lblPSC.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.lblPSC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPSC.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPSC.Location = New System.Drawing.Point(48, 2)
        Me.lblPSC.Name = "lblPSC"
        Me.lblPSC.Size = New System.Drawing.Size(48, 23)
        Me.lblPSC.TabIndex = 74
        Me.lblPSC.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmRate
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(843, 575)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel7)
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmRate"
        Me.Text = "frmRate"
        Me.GroupBox1.ResumeLayout(False)
        Me.grpSeg.ResumeLayout(False)
        Me.grpRd.ResumeLayout(False)
        CType(Me.nudInc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel11.ResumeLayout(False)
        Me.Panel11.PerformLayout()
        Me.Panel10.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.Panel9.ResumeLayout(False)
        Me.Panel9.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        CType(Me.picSpeech, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlDMI.ResumeLayout(False)
        Me.pnlDMI.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.pnlHotKey.ResumeLayout(False)
        Me.pnlHotKey.PerformLayout()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
