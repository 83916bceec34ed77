<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRigid
    Inherits VisRate.NET.frmRate

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents radLow As System.Windows.Forms.RadioButton
    Friend WithEvents radMed As System.Windows.Forms.RadioButton
    Friend WithEvents radHigh As System.Windows.Forms.RadioButton
    Friend WithEvents ttpButton As System.Windows.Forms.ToolTip
    Friend WithEvents fpnlDistresses As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents Panel12 As System.Windows.Forms.Panel
    Friend WithEvents btnC3 As DistressBoundButton
    Friend WithEvents btnC2 As DistressBoundButton
    Friend WithEvents btnC1 As DistressBoundButton
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents btnJC3 As DistressBoundButton
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents btnJC2 As DistressBoundButton
    Friend WithEvents btnJC1 As DistressBoundButton
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Panel13 As System.Windows.Forms.Panel
    Friend WithEvents btnPB3 As DistressBoundButton
    Friend WithEvents btnPB2 As DistressBoundButton
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents btnPB1 As DistressBoundButton
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Panel14 As System.Windows.Forms.Panel
    Friend WithEvents btnFS3 As DistressBoundButton
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents btnFS2 As DistressBoundButton
    Friend WithEvents btnFS1 As DistressBoundButton
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Panel15 As System.Windows.Forms.Panel
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents btnP3 As DistressBoundButton
    Friend WithEvents btnP2 As DistressBoundButton
    Friend WithEvents btnP1 As DistressBoundButton
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents pnlRaveling As System.Windows.Forms.Panel
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents pnlBlowups As System.Windows.Forms.Panel
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents pnlWear As System.Windows.Forms.Panel
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents btnBU As DistressBoundButton
    Friend WithEvents nudR3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudR2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudR1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblRav As System.Windows.Forms.Label

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRigid))
        Me.lblRav = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.radHigh = New System.Windows.Forms.RadioButton
        Me.radMed = New System.Windows.Forms.RadioButton
        Me.radLow = New System.Windows.Forms.RadioButton
        Me.ttpButton = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnC3 = New DistressBoundButton
        Me.btnC2 = New DistressBoundButton
        Me.btnC1 = New DistressBoundButton
        Me.btnJC3 = New DistressBoundButton
        Me.btnJC2 = New DistressBoundButton
        Me.btnJC1 = New DistressBoundButton
        Me.btnPB3 = New DistressBoundButton
        Me.btnPB2 = New DistressBoundButton
        Me.btnPB1 = New DistressBoundButton
        Me.btnFS3 = New DistressBoundButton
        Me.btnFS2 = New DistressBoundButton
        Me.btnFS1 = New DistressBoundButton
        Me.btnP3 = New DistressBoundButton
        Me.btnP2 = New DistressBoundButton
        Me.btnP1 = New DistressBoundButton
        Me.btnBU = New DistressBoundButton
        Me.fpnlDistresses = New System.Windows.Forms.FlowLayoutPanel
        Me.Panel12 = New System.Windows.Forms.Panel
        Me.Label38 = New System.Windows.Forms.Label
        Me.Label39 = New System.Windows.Forms.Label
        Me.Label40 = New System.Windows.Forms.Label
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Panel13 = New System.Windows.Forms.Panel
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.Panel14 = New System.Windows.Forms.Panel
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.Panel15 = New System.Windows.Forms.Panel
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.pnlRaveling = New System.Windows.Forms.Panel
        Me.nudR3 = New System.Windows.Forms.NumericUpDown
        Me.nudR2 = New System.Windows.Forms.NumericUpDown
        Me.nudR1 = New System.Windows.Forms.NumericUpDown
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me.pnlWear = New System.Windows.Forms.Panel
        Me.Label35 = New System.Windows.Forms.Label
        Me.pnlBlowups = New System.Windows.Forms.Panel
        Me.Label36 = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.fpnlDistresses.SuspendLayout()
        Me.Panel12.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel13.SuspendLayout()
        Me.Panel14.SuspendLayout()
        Me.Panel15.SuspendLayout()
        Me.pnlRaveling.SuspendLayout()
        CType(nudR3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(nudR2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(nudR1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlWear.SuspendLayout()
        Me.pnlBlowups.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblRav
        '
        Me.lblRav.AutoSize = True
        Me.lblRav.BackColor = System.Drawing.Color.Transparent
        Me.lblRav.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRav.Location = New System.Drawing.Point(7, 40)
        Me.lblRav.Name = "lblRav"
        Me.lblRav.Size = New System.Drawing.Size(74, 13)
        Me.lblRav.TabIndex = 169
        Me.lblRav.Text = "Raveling %:"
        Me.lblRav.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(212, 215)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(112, 24)
        Me.Label8.TabIndex = 165
        Me.Label8.Text = "Patching:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label9
        '
        Me.Label9.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label9.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(187, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(98, 14)
        Me.Label9.TabIndex = 161
        Me.Label9.Text = "Rigid Distresses"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(212, 184)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(112, 24)
        Me.Label7.TabIndex = 160
        Me.Label7.Text = "Faulting Settlement:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(212, 152)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(112, 23)
        Me.Label6.TabIndex = 156
        Me.Label6.Text = "Pumping Blowing:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(152, 123)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(172, 22)
        Me.Label5.TabIndex = 155
        Me.Label5.Text = "Joint && Crack Spalling:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(20, 39)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(61, 13)
        Me.Label4.TabIndex = 154
        Me.Label4.Text = "Cracking:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'radHigh
        '
        Me.radHigh.CheckAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.radHigh.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radHigh.Location = New System.Drawing.Point(213, 7)
        Me.radHigh.Name = "radHigh"
        Me.radHigh.Size = New System.Drawing.Size(57, 36)
        Me.radHigh.TabIndex = 2
        Me.radHigh.Text = "High"
        Me.radHigh.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'radMed
        '
        Me.radMed.CheckAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.radMed.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radMed.Location = New System.Drawing.Point(150, 7)
        Me.radMed.Name = "radMed"
        Me.radMed.Size = New System.Drawing.Size(57, 36)
        Me.radMed.TabIndex = 1
        Me.radMed.Text = "Medium"
        Me.radMed.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'radLow
        '
        Me.radLow.CheckAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.radLow.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radLow.Location = New System.Drawing.Point(87, 7)
        Me.radLow.Name = "radLow"
        Me.radLow.Size = New System.Drawing.Size(57, 36)
        Me.radLow.TabIndex = 0
        Me.radLow.Text = "Low"
        Me.radLow.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnC3
        '
        Me.btnC3.IncrementValue = 0
        Me.btnC3.Location = New System.Drawing.Point(213, 21)
        Me.btnC3.Name = "btnC3"
        Me.btnC3.Size = New System.Drawing.Size(57, 50)
        Me.btnC3.TabIndex = 180
        Me.btnC3.Text = "1 ft"
        Me.ttpButton.SetToolTip(Me.btnC3, "Click Represents Number of Cracks Set in Multiplier")
        Me.btnC3.UseVisualStyleBackColor = True
        '
        'btnC2
        '
        Me.btnC2.IncrementValue = 0
        Me.btnC2.Location = New System.Drawing.Point(150, 21)
        Me.btnC2.Name = "btnC2"
        Me.btnC2.Size = New System.Drawing.Size(57, 50)
        Me.btnC2.TabIndex = 179
        Me.btnC2.Text = "1 ft"
        Me.ttpButton.SetToolTip(Me.btnC2, "Click Represents Number of Cracks Set in Multiplier")
        Me.btnC2.UseVisualStyleBackColor = True
        '
        'btnC1
        '
        Me.btnC1.IncrementValue = 0
        Me.btnC1.Location = New System.Drawing.Point(87, 21)
        Me.btnC1.Name = "btnC1"
        Me.btnC1.Size = New System.Drawing.Size(57, 50)
        Me.btnC1.TabIndex = 178
        Me.btnC1.Text = "1 ft"
        Me.ttpButton.SetToolTip(Me.btnC1, "Click Represents Number of Cracks Set in Multiplier")
        Me.btnC1.UseVisualStyleBackColor = True
        '
        'btnJC3
        '
        Me.btnJC3.IncrementValue = 0
        Me.btnJC3.Location = New System.Drawing.Point(213, 21)
        Me.btnJC3.Name = "btnJC3"
        Me.btnJC3.Size = New System.Drawing.Size(57, 50)
        Me.btnJC3.TabIndex = 180
        Me.btnJC3.Text = "1 ft"
        Me.ttpButton.SetToolTip(Me.btnJC3, "Click Represents Number of Cracks Set in Multiplier")
        Me.btnJC3.UseVisualStyleBackColor = True
        '
        'btnJC2
        '
        Me.btnJC2.IncrementValue = 0
        Me.btnJC2.Location = New System.Drawing.Point(150, 21)
        Me.btnJC2.Name = "btnJC2"
        Me.btnJC2.Size = New System.Drawing.Size(57, 50)
        Me.btnJC2.TabIndex = 179
        Me.btnJC2.Text = "1 ft"
        Me.ttpButton.SetToolTip(Me.btnJC2, "Click Represents Number of Cracks Set in Multiplier")
        Me.btnJC2.UseVisualStyleBackColor = True
        '
        'btnJC1
        '
        Me.btnJC1.IncrementValue = 0
        Me.btnJC1.Location = New System.Drawing.Point(87, 21)
        Me.btnJC1.Name = "btnJC1"
        Me.btnJC1.Size = New System.Drawing.Size(57, 50)
        Me.btnJC1.TabIndex = 178
        Me.btnJC1.Text = "1 ft"
        Me.ttpButton.SetToolTip(Me.btnJC1, "Click Represents Number of Cracks Set in Multiplier")
        Me.btnJC1.UseVisualStyleBackColor = True
        '
        'btnPB3
        '
        Me.btnPB3.IncrementValue = 0
        Me.btnPB3.Location = New System.Drawing.Point(213, 21)
        Me.btnPB3.Name = "btnPB3"
        Me.btnPB3.Size = New System.Drawing.Size(57, 50)
        Me.btnPB3.TabIndex = 180
        Me.btnPB3.Text = "1 ft"
        Me.ttpButton.SetToolTip(Me.btnPB3, "Click Represents Number of Cracks Set in Multiplier")
        Me.btnPB3.UseVisualStyleBackColor = True
        '
        'btnPB2
        '
        Me.btnPB2.IncrementValue = 0
        Me.btnPB2.Location = New System.Drawing.Point(150, 21)
        Me.btnPB2.Name = "btnPB2"
        Me.btnPB2.Size = New System.Drawing.Size(57, 50)
        Me.btnPB2.TabIndex = 179
        Me.btnPB2.Text = "1 ft"
        Me.ttpButton.SetToolTip(Me.btnPB2, "Click Represents Number of Cracks Set in Multiplier")
        Me.btnPB2.UseVisualStyleBackColor = True
        '
        'btnPB1
        '
        Me.btnPB1.IncrementValue = 0
        Me.btnPB1.Location = New System.Drawing.Point(87, 21)
        Me.btnPB1.Name = "btnPB1"
        Me.btnPB1.Size = New System.Drawing.Size(57, 50)
        Me.btnPB1.TabIndex = 178
        Me.btnPB1.Text = "1 ft"
        Me.ttpButton.SetToolTip(Me.btnPB1, "Click Represents Number of Cracks Set in Multiplier")
        Me.btnPB1.UseVisualStyleBackColor = True
        '
        'btnFS3
        '
        Me.btnFS3.IncrementValue = 0
        Me.btnFS3.Location = New System.Drawing.Point(213, 21)
        Me.btnFS3.Name = "btnFS3"
        Me.btnFS3.Size = New System.Drawing.Size(57, 50)
        Me.btnFS3.TabIndex = 180
        Me.btnFS3.Text = "1 ft"
        Me.ttpButton.SetToolTip(Me.btnFS3, "Click Represents Number of Cracks Set in Multiplier")
        Me.btnFS3.UseVisualStyleBackColor = True
        '
        'btnFS2
        '
        Me.btnFS2.IncrementValue = 0
        Me.btnFS2.Location = New System.Drawing.Point(150, 21)
        Me.btnFS2.Name = "btnFS2"
        Me.btnFS2.Size = New System.Drawing.Size(57, 50)
        Me.btnFS2.TabIndex = 179
        Me.btnFS2.Text = "1 ft"
        Me.ttpButton.SetToolTip(Me.btnFS2, "Click Represents Number of Cracks Set in Multiplier")
        Me.btnFS2.UseVisualStyleBackColor = True
        '
        'btnFS1
        '
        Me.btnFS1.IncrementValue = 0
        Me.btnFS1.Location = New System.Drawing.Point(87, 21)
        Me.btnFS1.Name = "btnFS1"
        Me.btnFS1.Size = New System.Drawing.Size(57, 50)
        Me.btnFS1.TabIndex = 178
        Me.btnFS1.Text = "1 ft"
        Me.ttpButton.SetToolTip(Me.btnFS1, "Click Represents Number of Cracks Set in Multiplier")
        Me.btnFS1.UseVisualStyleBackColor = True
        '
        'btnP3
        '
        Me.btnP3.IncrementValue = 0
        Me.btnP3.Location = New System.Drawing.Point(213, 21)
        Me.btnP3.Name = "btnP3"
        Me.btnP3.Size = New System.Drawing.Size(57, 50)
        Me.btnP3.TabIndex = 180
        Me.btnP3.Text = "1 ft"
        Me.ttpButton.SetToolTip(Me.btnP3, "Click Represents Number of Cracks Set in Multiplier")
        Me.btnP3.UseVisualStyleBackColor = True
        '
        'btnP2
        '
        Me.btnP2.IncrementValue = 0
        Me.btnP2.Location = New System.Drawing.Point(150, 21)
        Me.btnP2.Name = "btnP2"
        Me.btnP2.Size = New System.Drawing.Size(57, 50)
        Me.btnP2.TabIndex = 179
        Me.btnP2.Text = "1 ft"
        Me.ttpButton.SetToolTip(Me.btnP2, "Click Represents Number of Cracks Set in Multiplier")
        Me.btnP2.UseVisualStyleBackColor = True
        '
        'btnP1
        '
        Me.btnP1.IncrementValue = 0
        Me.btnP1.Location = New System.Drawing.Point(87, 21)
        Me.btnP1.Name = "btnP1"
        Me.btnP1.Size = New System.Drawing.Size(57, 50)
        Me.btnP1.TabIndex = 178
        Me.btnP1.Text = "1 ft"
        Me.ttpButton.SetToolTip(Me.btnP1, "Click Represents Number of Cracks Set in Multiplier")
        Me.btnP1.UseVisualStyleBackColor = True
        '
        'btnBU
        '
        Me.btnBU.IncrementValue = 0
        Me.btnBU.Location = New System.Drawing.Point(87, 12)
        Me.btnBU.Name = "btnBU"
        Me.btnBU.Size = New System.Drawing.Size(57, 50)
        Me.btnBU.TabIndex = 179
        Me.btnBU.Text = "1 ft"
        Me.ttpButton.SetToolTip(Me.btnBU, "Click Represents Number of Cracks Set in Multiplier")
        Me.btnBU.UseVisualStyleBackColor = True
        '
        'fpnlDistresses
        '
        Me.fpnlDistresses.Controls.Add(Me.Panel12)
        Me.fpnlDistresses.Controls.Add(Me.Panel2)
        Me.fpnlDistresses.Controls.Add(Me.Panel13)
        Me.fpnlDistresses.Controls.Add(Me.Panel14)
        Me.fpnlDistresses.Controls.Add(Me.Panel15)
        Me.fpnlDistresses.Controls.Add(Me.pnlRaveling)
        Me.fpnlDistresses.Controls.Add(Me.pnlWear)
        Me.fpnlDistresses.Controls.Add(Me.pnlBlowups)
        Me.fpnlDistresses.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fpnlDistresses.Location = New System.Drawing.Point(187, 13)
        Me.fpnlDistresses.Name = "fpnlDistresses"
        Me.fpnlDistresses.Size = New System.Drawing.Size(562, 685)
        Me.fpnlDistresses.TabIndex = 176
        '
        'Panel12
        '
        Me.Panel12.Controls.Add(Me.btnC3)
        Me.Panel12.Controls.Add(Me.btnC2)
        Me.Panel12.Controls.Add(Me.btnC1)
        Me.Panel12.Controls.Add(Me.Label38)
        Me.Panel12.Controls.Add(Me.Label39)
        Me.Panel12.Controls.Add(Me.Label40)
        Me.Panel12.Controls.Add(Me.Label4)
        Me.Panel12.Location = New System.Drawing.Point(3, 3)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(274, 77)
        Me.Panel12.TabIndex = 1
        Me.Panel12.Tag = "core"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.Location = New System.Drawing.Point(226, 5)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(31, 14)
        Me.Label38.TabIndex = 177
        Me.Label38.Text = "High"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.Location = New System.Drawing.Point(152, 5)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(52, 14)
        Me.Label39.TabIndex = 176
        Me.Label39.Text = "Medium"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.Location = New System.Drawing.Point(100, 5)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(31, 14)
        Me.Label40.TabIndex = 175
        Me.Label40.Text = "Low"
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.btnJC3)
        Me.Panel2.Controls.Add(Me.Label29)
        Me.Panel2.Controls.Add(Me.btnJC2)
        Me.Panel2.Controls.Add(Me.btnJC1)
        Me.Panel2.Controls.Add(Me.Label12)
        Me.Panel2.Controls.Add(Me.Label13)
        Me.Panel2.Controls.Add(Me.Label17)
        Me.Panel2.Location = New System.Drawing.Point(283, 3)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(274, 77)
        Me.Panel2.TabIndex = 2
        Me.Panel2.Tag = "core"
        '
        'Label29
        '
        Me.Label29.BackColor = System.Drawing.Color.Transparent
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(3, 21)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(78, 50)
        Me.Label29.TabIndex = 179
        Me.Label29.Text = "Joint and Crack Spalling:"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(226, 5)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(31, 14)
        Me.Label12.TabIndex = 177
        Me.Label12.Text = "High"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(152, 5)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(52, 14)
        Me.Label13.TabIndex = 176
        Me.Label13.Text = "Medium"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(100, 5)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(31, 14)
        Me.Label17.TabIndex = 175
        Me.Label17.Text = "Low"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel13
        '
        Me.Panel13.Controls.Add(Me.btnPB3)
        Me.Panel13.Controls.Add(Me.btnPB2)
        Me.Panel13.Controls.Add(Me.Label27)
        Me.Panel13.Controls.Add(Me.btnPB1)
        Me.Panel13.Controls.Add(Me.Label18)
        Me.Panel13.Controls.Add(Me.Label19)
        Me.Panel13.Controls.Add(Me.Label20)
        Me.Panel13.Location = New System.Drawing.Point(3, 86)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(274, 77)
        Me.Panel13.TabIndex = 3
        Me.Panel13.Tag = "core"
        '
        'Label27
        '
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(3, 21)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(78, 49)
        Me.Label27.TabIndex = 177
        Me.Label27.Text = "Pumping and Blowing:"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(226, 5)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(31, 14)
        Me.Label18.TabIndex = 177
        Me.Label18.Text = "High"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(152, 5)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(52, 14)
        Me.Label19.TabIndex = 176
        Me.Label19.Text = "Medium"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(100, 5)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(31, 14)
        Me.Label20.TabIndex = 175
        Me.Label20.Text = "Low"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel14
        '
        Me.Panel14.Controls.Add(Me.btnFS3)
        Me.Panel14.Controls.Add(Me.Label28)
        Me.Panel14.Controls.Add(Me.btnFS2)
        Me.Panel14.Controls.Add(Me.btnFS1)
        Me.Panel14.Controls.Add(Me.Label21)
        Me.Panel14.Controls.Add(Me.Label22)
        Me.Panel14.Controls.Add(Me.Label23)
        Me.Panel14.Location = New System.Drawing.Point(283, 86)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(274, 77)
        Me.Panel14.TabIndex = 4
        Me.Panel14.Tag = "core"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(25, 39)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(56, 13)
        Me.Label28.TabIndex = 178
        Me.Label28.Text = "Faulting:"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(226, 5)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(31, 14)
        Me.Label21.TabIndex = 177
        Me.Label21.Text = "High"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(152, 5)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(52, 14)
        Me.Label22.TabIndex = 176
        Me.Label22.Text = "Medium"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(100, 5)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(31, 14)
        Me.Label23.TabIndex = 175
        Me.Label23.Text = "Low"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel15
        '
        Me.Panel15.Controls.Add(Me.Label30)
        Me.Panel15.Controls.Add(Me.btnP3)
        Me.Panel15.Controls.Add(Me.btnP2)
        Me.Panel15.Controls.Add(Me.btnP1)
        Me.Panel15.Controls.Add(Me.Label24)
        Me.Panel15.Controls.Add(Me.Label25)
        Me.Panel15.Controls.Add(Me.Label26)
        Me.Panel15.Location = New System.Drawing.Point(3, 169)
        Me.Panel15.Name = "Panel15"
        Me.Panel15.Size = New System.Drawing.Size(274, 77)
        Me.Panel15.TabIndex = 5
        Me.Panel15.Tag = "core"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.BackColor = System.Drawing.Color.Transparent
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(20, 39)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(61, 13)
        Me.Label30.TabIndex = 180
        Me.Label30.Text = "Patching:"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(226, 5)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(31, 14)
        Me.Label24.TabIndex = 177
        Me.Label24.Text = "High"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(152, 5)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(52, 14)
        Me.Label25.TabIndex = 176
        Me.Label25.Text = "Medium"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(100, 5)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(31, 14)
        Me.Label26.TabIndex = 175
        Me.Label26.Text = "Low"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlRaveling
        '
        Me.pnlRaveling.Controls.Add(Me.nudR3)
        Me.pnlRaveling.Controls.Add(Me.nudR2)
        Me.pnlRaveling.Controls.Add(Me.nudR1)
        Me.pnlRaveling.Controls.Add(Me.Label31)
        Me.pnlRaveling.Controls.Add(Me.Label32)
        Me.pnlRaveling.Controls.Add(Me.Label33)
        Me.pnlRaveling.Controls.Add(Me.lblRav)
        Me.pnlRaveling.Location = New System.Drawing.Point(283, 169)
        Me.pnlRaveling.Name = "pnlRaveling"
        Me.pnlRaveling.Size = New System.Drawing.Size(274, 77)
        Me.pnlRaveling.TabIndex = 6
        Me.pnlRaveling.Tag = "core"
        '
        'nudR3
        '
        Me.nudR3.Location = New System.Drawing.Point(213, 37)
        Me.nudR3.Name = "nudR3"
        Me.nudR3.Size = New System.Drawing.Size(57, 20)
        Me.nudR3.TabIndex = 180
        '
        'nudR2
        '
        Me.nudR2.Location = New System.Drawing.Point(150, 37)
        Me.nudR2.Name = "nudR2"
        Me.nudR2.Size = New System.Drawing.Size(57, 20)
        Me.nudR2.TabIndex = 179
        '
        'nudR1
        '
        Me.nudR1.Location = New System.Drawing.Point(87, 37)
        Me.nudR1.Name = "nudR1"
        Me.nudR1.Size = New System.Drawing.Size(57, 20)
        Me.nudR1.TabIndex = 178
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(226, 5)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(31, 14)
        Me.Label31.TabIndex = 177
        Me.Label31.Text = "High"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.Location = New System.Drawing.Point(152, 5)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(52, 14)
        Me.Label32.TabIndex = 176
        Me.Label32.Text = "Medium"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(100, 5)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(31, 14)
        Me.Label33.TabIndex = 175
        Me.Label33.Text = "Low"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlWear
        '
        Me.pnlWear.Controls.Add(Me.Label35)
        Me.pnlWear.Controls.Add(Me.radLow)
        Me.pnlWear.Controls.Add(Me.radHigh)
        Me.pnlWear.Controls.Add(Me.radMed)
        Me.pnlWear.Location = New System.Drawing.Point(3, 252)
        Me.pnlWear.Name = "pnlWear"
        Me.pnlWear.Size = New System.Drawing.Size(274, 77)
        Me.pnlWear.TabIndex = 172
        Me.pnlWear.Tag = "core"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.BackColor = System.Drawing.Color.Transparent
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.Location = New System.Drawing.Point(40, 30)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(41, 13)
        Me.Label35.TabIndex = 181
        Me.Label35.Text = "Wear:"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'pnlBlowups
        '
        Me.pnlBlowups.Controls.Add(Me.Label36)
        Me.pnlBlowups.Controls.Add(Me.btnBU)
        Me.pnlBlowups.Location = New System.Drawing.Point(283, 252)
        Me.pnlBlowups.Name = "pnlBlowups"
        Me.pnlBlowups.Size = New System.Drawing.Size(274, 77)
        Me.pnlBlowups.TabIndex = 171
        Me.pnlBlowups.Tag = "core"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.BackColor = System.Drawing.Color.Transparent
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.Location = New System.Drawing.Point(23, 30)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(58, 13)
        Me.Label36.TabIndex = 180
        Me.Label36.Text = "Blowups:"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label34
        '
        Me.Label34.BackColor = System.Drawing.Color.Transparent
        Me.Label34.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.Location = New System.Drawing.Point(187, 0)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(562, 13)
        Me.Label34.TabIndex = 177
        Me.Label34.Text = "Rigid Distresses"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmRigid
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(937, 734)
        Me.Controls.Add(Me.fpnlDistresses)
        Me.Controls.Add(Me.Label34)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmRigid"
        Me.Text = "Rigid Ratings"
        Me.Controls.SetChildIndex(Me.Label34, 0)
        Me.Controls.SetChildIndex(Me.fpnlDistresses, 0)
        Me.fpnlDistresses.ResumeLayout(False)
        Me.Panel12.ResumeLayout(False)
        Me.Panel12.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel13.ResumeLayout(False)
        Me.Panel13.PerformLayout()
        Me.Panel14.ResumeLayout(False)
        Me.Panel14.PerformLayout()
        Me.Panel15.ResumeLayout(False)
        Me.Panel15.PerformLayout()
        Me.pnlRaveling.ResumeLayout(False)
        Me.pnlRaveling.PerformLayout()
        CType(nudR3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(nudR2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(nudR1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlWear.ResumeLayout(False)
        Me.pnlWear.PerformLayout()
        Me.pnlBlowups.ResumeLayout(False)
        Me.pnlBlowups.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
