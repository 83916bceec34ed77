<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFlex
    Inherits VisRate.NET.frmRate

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

    Friend WithEvents fpnlDistresses As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents Panel12 As System.Windows.Forms.Panel
    Friend WithEvents Panel13 As System.Windows.Forms.Panel
    Friend WithEvents Panel14 As System.Windows.Forms.Panel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Panel15 As System.Windows.Forms.Panel
    Friend WithEvents Panel16 As System.Windows.Forms.Panel
    Friend WithEvents Panel17 As System.Windows.Forms.Panel
    Friend WithEvents Panel18 As System.Windows.Forms.Panel
    Friend WithEvents Panel19 As System.Windows.Forms.Panel
    Friend WithEvents Panel20 As System.Windows.Forms.Panel
    Friend WithEvents Panel21 As System.Windows.Forms.Panel
    Friend WithEvents Panel22 As System.Windows.Forms.Panel
    Friend WithEvents Panel23 As System.Windows.Forms.Panel
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents btnT3 As DistressBoundButton
    Friend WithEvents btnT2 As DistressBoundButton
    Friend WithEvents btnT1 As DistressBoundButton
    Friend WithEvents btnL3 As DistressBoundButton
    Friend WithEvents btnL2 As DistressBoundButton
    Friend WithEvents btnL1 As DistressBoundButton
    Friend WithEvents btnA3 As DistressBoundButton
    Friend WithEvents btnA2 As DistressBoundButton
    Friend WithEvents btnA1 As DistressBoundButton
    Friend WithEvents btnP3 As DistressBoundButton
    Friend WithEvents btnP2 As DistressBoundButton
    Friend WithEvents btnP1 As DistressBoundButton
    Friend WithEvents btnR3 As DistressBoundButton
    Friend WithEvents btnR2 As DistressBoundButton
    Friend WithEvents btnR1 As DistressBoundButton
    Friend WithEvents btnBC3 As DistressBoundButton
    Friend WithEvents btnBC2 As DistressBoundButton
    Friend WithEvents btnBC1 As DistressBoundButton
    Friend WithEvents btnCW3 As DistressBoundButton
    Friend WithEvents btnCW2 As DistressBoundButton
    Friend WithEvents btnCW1 As DistressBoundButton
    Friend WithEvents btnSH3 As DistressBoundButton
    Friend WithEvents btnSH2 As DistressBoundButton
    Friend WithEvents btnSH1 As DistressBoundButton
    Friend WithEvents btnCS3 As DistressBoundButton
    Friend WithEvents btnCS2 As DistressBoundButton
    Friend WithEvents btnCS1 As DistressBoundButton
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents btnEC3 As DistressBoundButton
    Friend WithEvents btnEC2 As DistressBoundButton
    Friend WithEvents btnEC1 As DistressBoundButton
    Friend WithEvents cboR3 As System.Windows.Forms.ComboBox
    Friend WithEvents cboR2 As System.Windows.Forms.ComboBox
    Friend WithEvents cboR1 As System.Windows.Forms.ComboBox
    Friend WithEvents cboF3 As System.Windows.Forms.ComboBox
    Friend WithEvents cboF2 As System.Windows.Forms.ComboBox
    Friend WithEvents cboF1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ttpButton As System.Windows.Forms.ToolTip
    Friend WithEvents lblRav As System.Windows.Forms.Label
    Friend WithEvents lblFlush As System.Windows.Forms.Label
    Friend WithEvents lblCrack As System.Windows.Forms.Label
    Friend WithEvents lblSags As System.Windows.Forms.Label
    Friend WithEvents lblEdge As System.Windows.Forms.Label
    Friend WithEvents lblWaves As System.Windows.Forms.Label
    Friend WithEvents lblBlock As System.Windows.Forms.Label
    Friend WithEvents lblRutting As System.Windows.Forms.Label
    Friend WithEvents lblERav As System.Windows.Forms.Label
    Friend WithEvents lblPatch As System.Windows.Forms.Label
    Friend WithEvents lblTen As System.Windows.Forms.Label
    Friend WithEvents cmnuComboReset As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cmnuReset As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnuResetAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lnkTransverse As System.Windows.Forms.LinkLabel
    Friend WithEvents Panel7 As System.Windows.Forms.Panel

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFlex))
        Me.cboR3 = New System.Windows.Forms.ComboBox
        Me.cboR2 = New System.Windows.Forms.ComboBox
        Me.cboR1 = New System.Windows.Forms.ComboBox
        Me.cboF3 = New System.Windows.Forms.ComboBox
        Me.cboF2 = New System.Windows.Forms.ComboBox
        Me.cboF1 = New System.Windows.Forms.ComboBox
        Me.lblRav = New System.Windows.Forms.Label
        Me.lblFlush = New System.Windows.Forms.Label
        Me.lblCrack = New System.Windows.Forms.Label
        Me.lblSags = New System.Windows.Forms.Label
        Me.lblEdge = New System.Windows.Forms.Label
        Me.lblWaves = New System.Windows.Forms.Label
        Me.lblBlock = New System.Windows.Forms.Label
        Me.lblRutting = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.lblERav = New System.Windows.Forms.Label
        Me.lblPatch = New System.Windows.Forms.Label
        Me.lblTen = New System.Windows.Forms.Label
        Me.ttpButton = New System.Windows.Forms.ToolTip(Me.components)
        Me.lnkTransverse = New System.Windows.Forms.LinkLabel
        Me.btnT1 = New VisRate.NET.DistressBoundButton
        Me.btnT2 = New VisRate.NET.DistressBoundButton
        Me.btnT3 = New VisRate.NET.DistressBoundButton
        Me.btnA1 = New VisRate.NET.DistressBoundButton
        Me.btnA2 = New VisRate.NET.DistressBoundButton
        Me.btnA3 = New VisRate.NET.DistressBoundButton
        Me.btnL1 = New VisRate.NET.DistressBoundButton
        Me.btnL2 = New VisRate.NET.DistressBoundButton
        Me.btnL3 = New VisRate.NET.DistressBoundButton
        Me.btnP1 = New VisRate.NET.DistressBoundButton
        Me.btnP2 = New VisRate.NET.DistressBoundButton
        Me.btnP3 = New VisRate.NET.DistressBoundButton
        Me.Panel7 = New System.Windows.Forms.Panel
        Me.fpnlDistresses = New System.Windows.Forms.FlowLayoutPanel
        Me.Panel12 = New System.Windows.Forms.Panel
        Me.Label38 = New System.Windows.Forms.Label
        Me.Label39 = New System.Windows.Forms.Label
        Me.Label40 = New System.Windows.Forms.Label
        Me.Panel13 = New System.Windows.Forms.Panel
        Me.Label35 = New System.Windows.Forms.Label
        Me.Label36 = New System.Windows.Forms.Label
        Me.Label37 = New System.Windows.Forms.Label
        Me.Panel14 = New System.Windows.Forms.Panel
        Me.Label41 = New System.Windows.Forms.Label
        Me.Label42 = New System.Windows.Forms.Label
        Me.Label43 = New System.Windows.Forms.Label
        Me.Panel15 = New System.Windows.Forms.Panel
        Me.Label32 = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.Panel16 = New System.Windows.Forms.Panel
        Me.btnR3 = New VisRate.NET.DistressBoundButton
        Me.btnR2 = New VisRate.NET.DistressBoundButton
        Me.btnR1 = New VisRate.NET.DistressBoundButton
        Me.Label44 = New System.Windows.Forms.Label
        Me.Label45 = New System.Windows.Forms.Label
        Me.Label46 = New System.Windows.Forms.Label
        Me.Panel17 = New System.Windows.Forms.Panel
        Me.btnBC3 = New VisRate.NET.DistressBoundButton
        Me.btnBC2 = New VisRate.NET.DistressBoundButton
        Me.btnBC1 = New VisRate.NET.DistressBoundButton
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.Panel18 = New System.Windows.Forms.Panel
        Me.btnCW3 = New VisRate.NET.DistressBoundButton
        Me.btnCW2 = New VisRate.NET.DistressBoundButton
        Me.btnCW1 = New VisRate.NET.DistressBoundButton
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Panel19 = New System.Windows.Forms.Panel
        Me.btnSH3 = New VisRate.NET.DistressBoundButton
        Me.btnSH2 = New VisRate.NET.DistressBoundButton
        Me.btnSH1 = New VisRate.NET.DistressBoundButton
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.Panel20 = New System.Windows.Forms.Panel
        Me.btnCS3 = New VisRate.NET.DistressBoundButton
        Me.btnCS2 = New VisRate.NET.DistressBoundButton
        Me.btnCS1 = New VisRate.NET.DistressBoundButton
        Me.Label47 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Panel23 = New System.Windows.Forms.Panel
        Me.btnEC3 = New VisRate.NET.DistressBoundButton
        Me.btnEC2 = New VisRate.NET.DistressBoundButton
        Me.btnEC1 = New VisRate.NET.DistressBoundButton
        Me.Panel21 = New System.Windows.Forms.Panel
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.Panel22 = New System.Windows.Forms.Panel
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.cmnuComboReset = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmnuReset = New System.Windows.Forms.ToolStripMenuItem
        Me.cmnuResetAll = New System.Windows.Forms.ToolStripMenuItem
        Me.Panel7.SuspendLayout()
        Me.fpnlDistresses.SuspendLayout()
        Me.Panel12.SuspendLayout()
        Me.Panel13.SuspendLayout()
        Me.Panel14.SuspendLayout()
        Me.Panel15.SuspendLayout()
        Me.Panel16.SuspendLayout()
        Me.Panel17.SuspendLayout()
        Me.Panel18.SuspendLayout()
        Me.Panel19.SuspendLayout()
        Me.Panel20.SuspendLayout()
        Me.Panel23.SuspendLayout()
        Me.Panel21.SuspendLayout()
        Me.Panel22.SuspendLayout()
        Me.cmnuComboReset.SuspendLayout()
        Me.SuspendLayout()
        '
        'cboR3
        '
        Me.cboR3.ContextMenuStrip = Me.cmnuComboReset
        Me.cboR3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboR3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboR3.Location = New System.Drawing.Point(213, 21)
        Me.cboR3.Name = "cboR3"
        Me.cboR3.Size = New System.Drawing.Size(57, 22)
        Me.cboR3.TabIndex = 165
        '
        'cboR2
        '
        Me.cboR2.ContextMenuStrip = Me.cmnuComboReset
        Me.cboR2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboR2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboR2.Location = New System.Drawing.Point(150, 21)
        Me.cboR2.Name = "cboR2"
        Me.cboR2.Size = New System.Drawing.Size(57, 22)
        Me.cboR2.TabIndex = 164
        '
        'cboR1
        '
        Me.cboR1.ContextMenuStrip = Me.cmnuComboReset
        Me.cboR1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboR1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboR1.Location = New System.Drawing.Point(87, 21)
        Me.cboR1.Name = "cboR1"
        Me.cboR1.Size = New System.Drawing.Size(57, 22)
        Me.cboR1.TabIndex = 163
        '
        'cboF3
        '
        Me.cboF3.ContextMenuStrip = Me.cmnuComboReset
        Me.cboF3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboF3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboF3.Location = New System.Drawing.Point(213, 21)
        Me.cboF3.Name = "cboF3"
        Me.cboF3.Size = New System.Drawing.Size(57, 22)
        Me.cboF3.TabIndex = 162
        '
        'cboF2
        '
        Me.cboF2.ContextMenuStrip = Me.cmnuComboReset
        Me.cboF2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboF2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboF2.Location = New System.Drawing.Point(150, 21)
        Me.cboF2.Name = "cboF2"
        Me.cboF2.Size = New System.Drawing.Size(57, 22)
        Me.cboF2.TabIndex = 161
        '
        'cboF1
        '
        Me.cboF1.ContextMenuStrip = Me.cmnuComboReset
        Me.cboF1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboF1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboF1.Location = New System.Drawing.Point(87, 21)
        Me.cboF1.Name = "cboF1"
        Me.cboF1.Size = New System.Drawing.Size(57, 22)
        Me.cboF1.TabIndex = 160
        '
        'lblRav
        '
        Me.lblRav.AutoSize = True
        Me.lblRav.BackColor = System.Drawing.Color.Transparent
        Me.lblRav.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRav.Location = New System.Drawing.Point(25, 25)
        Me.lblRav.Name = "lblRav"
        Me.lblRav.Size = New System.Drawing.Size(56, 14)
        Me.lblRav.TabIndex = 159
        Me.lblRav.Text = "Raveling:"
        Me.lblRav.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblFlush
        '
        Me.lblFlush.AutoSize = True
        Me.lblFlush.BackColor = System.Drawing.Color.Transparent
        Me.lblFlush.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFlush.Location = New System.Drawing.Point(24, 25)
        Me.lblFlush.Name = "lblFlush"
        Me.lblFlush.Size = New System.Drawing.Size(57, 14)
        Me.lblFlush.TabIndex = 158
        Me.lblFlush.Text = "Flushing:"
        Me.lblFlush.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblCrack
        '
        Me.lblCrack.AutoSize = True
        Me.lblCrack.BackColor = System.Drawing.Color.Transparent
        Me.lblCrack.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCrack.Location = New System.Drawing.Point(13, 38)
        Me.lblCrack.Name = "lblCrack"
        Me.lblCrack.Size = New System.Drawing.Size(68, 14)
        Me.lblCrack.TabIndex = 157
        Me.lblCrack.Text = "Crack Seal:"
        Me.lblCrack.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblSags
        '
        Me.lblSags.BackColor = System.Drawing.Color.Transparent
        Me.lblSags.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSags.Location = New System.Drawing.Point(14, 31)
        Me.lblSags.Name = "lblSags"
        Me.lblSags.Size = New System.Drawing.Size(67, 28)
        Me.lblSags.TabIndex = 153
        Me.lblSags.Text = "Sags and Humps:"
        Me.lblSags.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblEdge
        '
        Me.lblEdge.AutoSize = True
        Me.lblEdge.BackColor = System.Drawing.Color.Transparent
        Me.lblEdge.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEdge.Location = New System.Drawing.Point(12, 38)
        Me.lblEdge.Name = "lblEdge"
        Me.lblEdge.Size = New System.Drawing.Size(69, 14)
        Me.lblEdge.TabIndex = 149
        Me.lblEdge.Text = "Edge Cond:"
        Me.lblEdge.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblWaves
        '
        Me.lblWaves.BackColor = System.Drawing.Color.Transparent
        Me.lblWaves.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWaves.Location = New System.Drawing.Point(0, 35)
        Me.lblWaves.Name = "lblWaves"
        Me.lblWaves.Size = New System.Drawing.Size(81, 30)
        Me.lblWaves.TabIndex = 145
        Me.lblWaves.Text = "Corrigation and Waves:"
        Me.lblWaves.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblBlock
        '
        Me.lblBlock.AutoSize = True
        Me.lblBlock.BackColor = System.Drawing.Color.Transparent
        Me.lblBlock.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBlock.Location = New System.Drawing.Point(6, 38)
        Me.lblBlock.Name = "lblBlock"
        Me.lblBlock.Size = New System.Drawing.Size(75, 14)
        Me.lblBlock.TabIndex = 141
        Me.lblBlock.Text = "Block Crack:"
        Me.lblBlock.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblRutting
        '
        Me.lblRutting.AutoSize = True
        Me.lblRutting.BackColor = System.Drawing.Color.Transparent
        Me.lblRutting.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRutting.Location = New System.Drawing.Point(32, 37)
        Me.lblRutting.Name = "lblRutting"
        Me.lblRutting.Size = New System.Drawing.Size(49, 14)
        Me.lblRutting.TabIndex = 137
        Me.lblRutting.Text = "Rutting:"
        Me.lblRutting.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label9
        '
        Me.Label9.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label9.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(0, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(624, 18)
        Me.Label9.TabIndex = 133
        Me.Label9.Text = "Flexible Distresses and their lengths"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(24, 38)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(57, 14)
        Me.Label7.TabIndex = 132
        Me.Label7.Text = "Patching:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(25, 39)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(56, 14)
        Me.Label6.TabIndex = 128
        Me.Label6.Text = "Alligator:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(3, 39)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(78, 14)
        Me.Label5.TabIndex = 127
        Me.Label5.Text = "Longitudinal:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblERav
        '
        Me.lblERav.AutoSize = True
        Me.lblERav.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblERav.Location = New System.Drawing.Point(88, 6)
        Me.lblERav.Name = "lblERav"
        Me.lblERav.Size = New System.Drawing.Size(56, 14)
        Me.lblERav.TabIndex = 166
        Me.lblERav.Text = "Ravelling"
        Me.lblERav.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPatch
        '
        Me.lblPatch.AutoSize = True
        Me.lblPatch.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPatch.Location = New System.Drawing.Point(151, 6)
        Me.lblPatch.Name = "lblPatch"
        Me.lblPatch.Size = New System.Drawing.Size(54, 14)
        Me.lblPatch.TabIndex = 167
        Me.lblPatch.Text = "Patching"
        Me.lblPatch.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTen
        '
        Me.lblTen.AutoSize = True
        Me.lblTen.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTen.Location = New System.Drawing.Point(230, 6)
        Me.lblTen.Name = "lblTen"
        Me.lblTen.Size = New System.Drawing.Size(25, 14)
        Me.lblTen.TabIndex = 168
        Me.lblTen.Text = "<10"
        Me.lblTen.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkTransverse
        '
        Me.lnkTransverse.AutoSize = True
        Me.lnkTransverse.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkTransverse.Location = New System.Drawing.Point(8, 38)
        Me.lnkTransverse.Name = "lnkTransverse"
        Me.lnkTransverse.Size = New System.Drawing.Size(73, 14)
        Me.lnkTransverse.TabIndex = 171
        Me.lnkTransverse.TabStop = True
        Me.lnkTransverse.Text = "Transverse:"
        Me.ttpButton.SetToolTip(Me.lnkTransverse, "Click to change transverse multiplier.")
        '
        'btnT1
        '
        Me.btnT1.IncrementValue = 0
        Me.btnT1.Location = New System.Drawing.Point(87, 21)
        Me.btnT1.Name = "btnT1"
        Me.btnT1.Size = New System.Drawing.Size(57, 50)
        Me.btnT1.TabIndex = 178
        Me.btnT1.Text = "1 ft"
        Me.ttpButton.SetToolTip(Me.btnT1, "Click Represents Number of Cracks Set in Multiplier")
        Me.btnT1.UseVisualStyleBackColor = True
        '
        'btnT2
        '
        Me.btnT2.IncrementValue = 0
        Me.btnT2.Location = New System.Drawing.Point(150, 21)
        Me.btnT2.Name = "btnT2"
        Me.btnT2.Size = New System.Drawing.Size(57, 50)
        Me.btnT2.TabIndex = 179
        Me.btnT2.Text = "1 ft"
        Me.ttpButton.SetToolTip(Me.btnT2, "Click Represents Number of Cracks Set in Multiplier")
        Me.btnT2.UseVisualStyleBackColor = True
        '
        'btnT3
        '
        Me.btnT3.IncrementValue = 0
        Me.btnT3.Location = New System.Drawing.Point(213, 21)
        Me.btnT3.Name = "btnT3"
        Me.btnT3.Size = New System.Drawing.Size(57, 50)
        Me.btnT3.TabIndex = 180
        Me.btnT3.Text = "1 ft"
        Me.ttpButton.SetToolTip(Me.btnT3, "Click Represents Number of Cracks Set in Multiplier")
        Me.btnT3.UseVisualStyleBackColor = True
        '
        'btnA1
        '
        Me.btnA1.IncrementValue = 0
        Me.btnA1.Location = New System.Drawing.Point(87, 21)
        Me.btnA1.Name = "btnA1"
        Me.btnA1.Size = New System.Drawing.Size(57, 50)
        Me.btnA1.TabIndex = 179
        Me.btnA1.Text = "1 ft"
        Me.ttpButton.SetToolTip(Me.btnA1, "Click Represents Feet of Alligator Cracking")
        Me.btnA1.UseVisualStyleBackColor = True
        '
        'btnA2
        '
        Me.btnA2.IncrementValue = 0
        Me.btnA2.Location = New System.Drawing.Point(150, 21)
        Me.btnA2.Name = "btnA2"
        Me.btnA2.Size = New System.Drawing.Size(57, 50)
        Me.btnA2.TabIndex = 180
        Me.btnA2.Text = "1 ft"
        Me.ttpButton.SetToolTip(Me.btnA2, "Click Represents Feet of Alligator Cracking")
        Me.btnA2.UseVisualStyleBackColor = True
        '
        'btnA3
        '
        Me.btnA3.IncrementValue = 0
        Me.btnA3.Location = New System.Drawing.Point(213, 21)
        Me.btnA3.Name = "btnA3"
        Me.btnA3.Size = New System.Drawing.Size(57, 50)
        Me.btnA3.TabIndex = 181
        Me.btnA3.Text = "1 ft"
        Me.ttpButton.SetToolTip(Me.btnA3, "Click Represents Feet of Alligator Cracking")
        Me.btnA3.UseVisualStyleBackColor = True
        '
        'btnL1
        '
        Me.btnL1.IncrementValue = 0
        Me.btnL1.Location = New System.Drawing.Point(87, 21)
        Me.btnL1.Name = "btnL1"
        Me.btnL1.Size = New System.Drawing.Size(57, 50)
        Me.btnL1.TabIndex = 180
        Me.btnL1.Text = "1 ft"
        Me.ttpButton.SetToolTip(Me.btnL1, "Click Represents Feet of Longitudinal Cracking")
        Me.btnL1.UseVisualStyleBackColor = True
        '
        'btnL2
        '
        Me.btnL2.IncrementValue = 0
        Me.btnL2.Location = New System.Drawing.Point(150, 21)
        Me.btnL2.Name = "btnL2"
        Me.btnL2.Size = New System.Drawing.Size(57, 50)
        Me.btnL2.TabIndex = 181
        Me.btnL2.Text = "1 ft"
        Me.ttpButton.SetToolTip(Me.btnL2, "Click Represents Feet of Longitudinal Cracking")
        Me.btnL2.UseVisualStyleBackColor = True
        '
        'btnL3
        '
        Me.btnL3.IncrementValue = 0
        Me.btnL3.Location = New System.Drawing.Point(213, 21)
        Me.btnL3.Name = "btnL3"
        Me.btnL3.Size = New System.Drawing.Size(57, 50)
        Me.btnL3.TabIndex = 182
        Me.btnL3.Text = "1 ft"
        Me.ttpButton.SetToolTip(Me.btnL3, "Click Represents Feet of Longitudinal Cracking")
        Me.btnL3.UseVisualStyleBackColor = True
        '
        'btnP1
        '
        Me.btnP1.IncrementValue = 0
        Me.btnP1.Location = New System.Drawing.Point(87, 21)
        Me.btnP1.Name = "btnP1"
        Me.btnP1.Size = New System.Drawing.Size(57, 50)
        Me.btnP1.TabIndex = 181
        Me.btnP1.Text = "1 ft"
        Me.ttpButton.SetToolTip(Me.btnP1, "Click Represents Feet of Patching")
        Me.btnP1.UseVisualStyleBackColor = True
        '
        'btnP2
        '
        Me.btnP2.IncrementValue = 0
        Me.btnP2.Location = New System.Drawing.Point(150, 21)
        Me.btnP2.Name = "btnP2"
        Me.btnP2.Size = New System.Drawing.Size(57, 50)
        Me.btnP2.TabIndex = 182
        Me.btnP2.Text = "1 ft"
        Me.ttpButton.SetToolTip(Me.btnP2, "Click Represents Feet of Patching")
        Me.btnP2.UseVisualStyleBackColor = True
        '
        'btnP3
        '
        Me.btnP3.IncrementValue = 0
        Me.btnP3.Location = New System.Drawing.Point(213, 21)
        Me.btnP3.Name = "btnP3"
        Me.btnP3.Size = New System.Drawing.Size(57, 50)
        Me.btnP3.TabIndex = 183
        Me.btnP3.Text = "1 ft"
        Me.ttpButton.SetToolTip(Me.btnP3, "Click Represents Feet of Patching")
        Me.btnP3.UseVisualStyleBackColor = True
        '
        'Panel7
        '
        Me.Panel7.Controls.Add(Me.fpnlDistresses)
        Me.Panel7.Controls.Add(Me.Label9)
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel7.Location = New System.Drawing.Point(187, 0)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(624, 651)
        Me.Panel7.TabIndex = 172
        '
        'fpnlDistresses
        '
        Me.fpnlDistresses.AutoScroll = True
        Me.fpnlDistresses.Controls.Add(Me.Panel12)
        Me.fpnlDistresses.Controls.Add(Me.Panel13)
        Me.fpnlDistresses.Controls.Add(Me.Panel14)
        Me.fpnlDistresses.Controls.Add(Me.Panel15)
        Me.fpnlDistresses.Controls.Add(Me.Panel16)
        Me.fpnlDistresses.Controls.Add(Me.Panel17)
        Me.fpnlDistresses.Controls.Add(Me.Panel18)
        Me.fpnlDistresses.Controls.Add(Me.Panel19)
        Me.fpnlDistresses.Controls.Add(Me.Panel20)
        Me.fpnlDistresses.Controls.Add(Me.Panel23)
        Me.fpnlDistresses.Controls.Add(Me.Panel21)
        Me.fpnlDistresses.Controls.Add(Me.Panel22)
        Me.fpnlDistresses.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fpnlDistresses.Location = New System.Drawing.Point(0, 18)
        Me.fpnlDistresses.Name = "fpnlDistresses"
        Me.fpnlDistresses.Size = New System.Drawing.Size(624, 633)
        Me.fpnlDistresses.TabIndex = 172
        '
        'Panel12
        '
        Me.Panel12.Controls.Add(Me.btnT3)
        Me.Panel12.Controls.Add(Me.btnT2)
        Me.Panel12.Controls.Add(Me.btnT1)
        Me.Panel12.Controls.Add(Me.Label38)
        Me.Panel12.Controls.Add(Me.Label39)
        Me.Panel12.Controls.Add(Me.Label40)
        Me.Panel12.Controls.Add(Me.lnkTransverse)
        Me.Panel12.Location = New System.Drawing.Point(3, 3)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(274, 77)
        Me.Panel12.TabIndex = 0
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
        'Panel13
        '
        Me.Panel13.Controls.Add(Me.btnL3)
        Me.Panel13.Controls.Add(Me.btnL2)
        Me.Panel13.Controls.Add(Me.btnL1)
        Me.Panel13.Controls.Add(Me.Label35)
        Me.Panel13.Controls.Add(Me.Label36)
        Me.Panel13.Controls.Add(Me.Label37)
        Me.Panel13.Controls.Add(Me.Label5)
        Me.Panel13.Location = New System.Drawing.Point(283, 3)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(274, 77)
        Me.Panel13.TabIndex = 1
        Me.Panel13.Tag = "core"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.Location = New System.Drawing.Point(225, 5)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(31, 14)
        Me.Label35.TabIndex = 174
        Me.Label35.Text = "High"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.Location = New System.Drawing.Point(151, 5)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(52, 14)
        Me.Label36.TabIndex = 173
        Me.Label36.Text = "Medium"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.Location = New System.Drawing.Point(99, 5)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(31, 14)
        Me.Label37.TabIndex = 172
        Me.Label37.Text = "Low"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel14
        '
        Me.Panel14.Controls.Add(Me.btnA3)
        Me.Panel14.Controls.Add(Me.btnA2)
        Me.Panel14.Controls.Add(Me.btnA1)
        Me.Panel14.Controls.Add(Me.Label41)
        Me.Panel14.Controls.Add(Me.Label42)
        Me.Panel14.Controls.Add(Me.Label43)
        Me.Panel14.Controls.Add(Me.Label6)
        Me.Panel14.Location = New System.Drawing.Point(3, 86)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(274, 77)
        Me.Panel14.TabIndex = 2
        Me.Panel14.Tag = "core"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.Location = New System.Drawing.Point(226, 6)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(31, 14)
        Me.Label41.TabIndex = 177
        Me.Label41.Text = "High"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.Location = New System.Drawing.Point(152, 6)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(52, 14)
        Me.Label42.TabIndex = 176
        Me.Label42.Text = "Medium"
        Me.Label42.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.Location = New System.Drawing.Point(100, 6)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(31, 14)
        Me.Label43.TabIndex = 175
        Me.Label43.Text = "Low"
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel15
        '
        Me.Panel15.Controls.Add(Me.btnP3)
        Me.Panel15.Controls.Add(Me.btnP2)
        Me.Panel15.Controls.Add(Me.btnP1)
        Me.Panel15.Controls.Add(Me.Label32)
        Me.Panel15.Controls.Add(Me.Label33)
        Me.Panel15.Controls.Add(Me.Label34)
        Me.Panel15.Controls.Add(Me.Label7)
        Me.Panel15.Location = New System.Drawing.Point(283, 86)
        Me.Panel15.Name = "Panel15"
        Me.Panel15.Size = New System.Drawing.Size(274, 77)
        Me.Panel15.TabIndex = 3
        Me.Panel15.Tag = "core"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.Location = New System.Drawing.Point(225, 6)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(31, 14)
        Me.Label32.TabIndex = 174
        Me.Label32.Text = "High"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(151, 6)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(52, 14)
        Me.Label33.TabIndex = 173
        Me.Label33.Text = "Medium"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.Location = New System.Drawing.Point(99, 6)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(31, 14)
        Me.Label34.TabIndex = 172
        Me.Label34.Text = "Low"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel16
        '
        Me.Panel16.Controls.Add(Me.btnR3)
        Me.Panel16.Controls.Add(Me.btnR2)
        Me.Panel16.Controls.Add(Me.btnR1)
        Me.Panel16.Controls.Add(Me.Label44)
        Me.Panel16.Controls.Add(Me.Label45)
        Me.Panel16.Controls.Add(Me.Label46)
        Me.Panel16.Controls.Add(Me.lblRutting)
        Me.Panel16.Location = New System.Drawing.Point(3, 169)
        Me.Panel16.Name = "Panel16"
        Me.Panel16.Size = New System.Drawing.Size(274, 77)
        Me.Panel16.TabIndex = 4
        '
        'btnR3
        '
        Me.btnR3.IncrementValue = 0
        Me.btnR3.Location = New System.Drawing.Point(214, 20)
        Me.btnR3.Name = "btnR3"
        Me.btnR3.Size = New System.Drawing.Size(57, 50)
        Me.btnR3.TabIndex = 184
        Me.btnR3.Text = "1 ft"
        Me.btnR3.UseVisualStyleBackColor = True
        '
        'btnR2
        '
        Me.btnR2.IncrementValue = 0
        Me.btnR2.Location = New System.Drawing.Point(150, 20)
        Me.btnR2.Name = "btnR2"
        Me.btnR2.Size = New System.Drawing.Size(57, 50)
        Me.btnR2.TabIndex = 183
        Me.btnR2.Text = "1 ft"
        Me.btnR2.UseVisualStyleBackColor = True
        '
        'btnR1
        '
        Me.btnR1.IncrementValue = 0
        Me.btnR1.Location = New System.Drawing.Point(87, 20)
        Me.btnR1.Name = "btnR1"
        Me.btnR1.Size = New System.Drawing.Size(57, 50)
        Me.btnR1.TabIndex = 182
        Me.btnR1.Text = "1 ft"
        Me.btnR1.UseVisualStyleBackColor = True
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.Location = New System.Drawing.Point(226, 6)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(31, 14)
        Me.Label44.TabIndex = 177
        Me.Label44.Text = "High"
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.Location = New System.Drawing.Point(152, 6)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(52, 14)
        Me.Label45.TabIndex = 176
        Me.Label45.Text = "Medium"
        Me.Label45.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.Location = New System.Drawing.Point(100, 6)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(31, 14)
        Me.Label46.TabIndex = 175
        Me.Label46.Text = "Low"
        Me.Label46.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel17
        '
        Me.Panel17.Controls.Add(Me.btnBC3)
        Me.Panel17.Controls.Add(Me.btnBC2)
        Me.Panel17.Controls.Add(Me.btnBC1)
        Me.Panel17.Controls.Add(Me.Label29)
        Me.Panel17.Controls.Add(Me.Label30)
        Me.Panel17.Controls.Add(Me.Label31)
        Me.Panel17.Controls.Add(Me.lblBlock)
        Me.Panel17.Location = New System.Drawing.Point(283, 169)
        Me.Panel17.Name = "Panel17"
        Me.Panel17.Size = New System.Drawing.Size(274, 77)
        Me.Panel17.TabIndex = 5
        '
        'btnBC3
        '
        Me.btnBC3.IncrementValue = 0
        Me.btnBC3.Location = New System.Drawing.Point(213, 20)
        Me.btnBC3.Name = "btnBC3"
        Me.btnBC3.Size = New System.Drawing.Size(57, 50)
        Me.btnBC3.TabIndex = 185
        Me.btnBC3.Text = "1 ft"
        Me.btnBC3.UseVisualStyleBackColor = True
        '
        'btnBC2
        '
        Me.btnBC2.IncrementValue = 0
        Me.btnBC2.Location = New System.Drawing.Point(150, 20)
        Me.btnBC2.Name = "btnBC2"
        Me.btnBC2.Size = New System.Drawing.Size(57, 50)
        Me.btnBC2.TabIndex = 184
        Me.btnBC2.Text = "1 ft"
        Me.btnBC2.UseVisualStyleBackColor = True
        '
        'btnBC1
        '
        Me.btnBC1.IncrementValue = 0
        Me.btnBC1.Location = New System.Drawing.Point(87, 20)
        Me.btnBC1.Name = "btnBC1"
        Me.btnBC1.Size = New System.Drawing.Size(57, 50)
        Me.btnBC1.TabIndex = 183
        Me.btnBC1.Text = "1 ft"
        Me.btnBC1.UseVisualStyleBackColor = True
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(225, 6)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(31, 14)
        Me.Label29.TabIndex = 174
        Me.Label29.Text = "High"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(151, 6)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(52, 14)
        Me.Label30.TabIndex = 173
        Me.Label30.Text = "Medium"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(99, 6)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(31, 14)
        Me.Label31.TabIndex = 172
        Me.Label31.Text = "Low"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel18
        '
        Me.Panel18.Controls.Add(Me.btnCW3)
        Me.Panel18.Controls.Add(Me.btnCW2)
        Me.Panel18.Controls.Add(Me.btnCW1)
        Me.Panel18.Controls.Add(Me.Label23)
        Me.Panel18.Controls.Add(Me.Label24)
        Me.Panel18.Controls.Add(Me.Label25)
        Me.Panel18.Controls.Add(Me.lblWaves)
        Me.Panel18.Location = New System.Drawing.Point(3, 252)
        Me.Panel18.Name = "Panel18"
        Me.Panel18.Size = New System.Drawing.Size(274, 77)
        Me.Panel18.TabIndex = 6
        '
        'btnCW3
        '
        Me.btnCW3.IncrementValue = 0
        Me.btnCW3.Location = New System.Drawing.Point(214, 20)
        Me.btnCW3.Name = "btnCW3"
        Me.btnCW3.Size = New System.Drawing.Size(57, 50)
        Me.btnCW3.TabIndex = 185
        Me.btnCW3.Text = "1 ft"
        Me.btnCW3.UseVisualStyleBackColor = True
        '
        'btnCW2
        '
        Me.btnCW2.IncrementValue = 0
        Me.btnCW2.Location = New System.Drawing.Point(150, 20)
        Me.btnCW2.Name = "btnCW2"
        Me.btnCW2.Size = New System.Drawing.Size(57, 50)
        Me.btnCW2.TabIndex = 184
        Me.btnCW2.Text = "1 ft"
        Me.btnCW2.UseVisualStyleBackColor = True
        '
        'btnCW1
        '
        Me.btnCW1.IncrementValue = 0
        Me.btnCW1.Location = New System.Drawing.Point(87, 20)
        Me.btnCW1.Name = "btnCW1"
        Me.btnCW1.Size = New System.Drawing.Size(57, 50)
        Me.btnCW1.TabIndex = 183
        Me.btnCW1.Text = "1 ft"
        Me.btnCW1.UseVisualStyleBackColor = True
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(226, 6)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(31, 14)
        Me.Label23.TabIndex = 174
        Me.Label23.Text = "High"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(152, 6)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(52, 14)
        Me.Label24.TabIndex = 173
        Me.Label24.Text = "Medium"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(100, 6)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(31, 14)
        Me.Label25.TabIndex = 172
        Me.Label25.Text = "Low"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel19
        '
        Me.Panel19.Controls.Add(Me.btnSH3)
        Me.Panel19.Controls.Add(Me.btnSH2)
        Me.Panel19.Controls.Add(Me.btnSH1)
        Me.Panel19.Controls.Add(Me.Label26)
        Me.Panel19.Controls.Add(Me.Label27)
        Me.Panel19.Controls.Add(Me.Label28)
        Me.Panel19.Controls.Add(Me.lblSags)
        Me.Panel19.Location = New System.Drawing.Point(283, 252)
        Me.Panel19.Name = "Panel19"
        Me.Panel19.Size = New System.Drawing.Size(274, 77)
        Me.Panel19.TabIndex = 7
        '
        'btnSH3
        '
        Me.btnSH3.IncrementValue = 0
        Me.btnSH3.Location = New System.Drawing.Point(213, 20)
        Me.btnSH3.Name = "btnSH3"
        Me.btnSH3.Size = New System.Drawing.Size(57, 50)
        Me.btnSH3.TabIndex = 185
        Me.btnSH3.Text = "1 ft"
        Me.btnSH3.UseVisualStyleBackColor = True
        '
        'btnSH2
        '
        Me.btnSH2.IncrementValue = 0
        Me.btnSH2.Location = New System.Drawing.Point(150, 20)
        Me.btnSH2.Name = "btnSH2"
        Me.btnSH2.Size = New System.Drawing.Size(57, 50)
        Me.btnSH2.TabIndex = 184
        Me.btnSH2.Text = "1 ft"
        Me.btnSH2.UseVisualStyleBackColor = True
        '
        'btnSH1
        '
        Me.btnSH1.IncrementValue = 0
        Me.btnSH1.Location = New System.Drawing.Point(87, 20)
        Me.btnSH1.Name = "btnSH1"
        Me.btnSH1.Size = New System.Drawing.Size(57, 50)
        Me.btnSH1.TabIndex = 183
        Me.btnSH1.Text = "1 ft"
        Me.btnSH1.UseVisualStyleBackColor = True
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(225, 6)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(31, 14)
        Me.Label26.TabIndex = 174
        Me.Label26.Text = "High"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(151, 6)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(52, 14)
        Me.Label27.TabIndex = 173
        Me.Label27.Text = "Medium"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(99, 6)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(31, 14)
        Me.Label28.TabIndex = 172
        Me.Label28.Text = "Low"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel20
        '
        Me.Panel20.Controls.Add(Me.btnCS3)
        Me.Panel20.Controls.Add(Me.btnCS2)
        Me.Panel20.Controls.Add(Me.btnCS1)
        Me.Panel20.Controls.Add(Me.Label47)
        Me.Panel20.Controls.Add(Me.Label12)
        Me.Panel20.Controls.Add(Me.Label13)
        Me.Panel20.Controls.Add(Me.lblCrack)
        Me.Panel20.Location = New System.Drawing.Point(3, 335)
        Me.Panel20.Name = "Panel20"
        Me.Panel20.Size = New System.Drawing.Size(274, 77)
        Me.Panel20.TabIndex = 8
        '
        'btnCS3
        '
        Me.btnCS3.IncrementValue = 0
        Me.btnCS3.Location = New System.Drawing.Point(214, 20)
        Me.btnCS3.Name = "btnCS3"
        Me.btnCS3.Size = New System.Drawing.Size(57, 50)
        Me.btnCS3.TabIndex = 186
        Me.btnCS3.Text = "1 ft"
        Me.btnCS3.UseVisualStyleBackColor = True
        '
        'btnCS2
        '
        Me.btnCS2.IncrementValue = 0
        Me.btnCS2.Location = New System.Drawing.Point(150, 20)
        Me.btnCS2.Name = "btnCS2"
        Me.btnCS2.Size = New System.Drawing.Size(57, 50)
        Me.btnCS2.TabIndex = 185
        Me.btnCS2.Text = "1 ft"
        Me.btnCS2.UseVisualStyleBackColor = True
        '
        'btnCS1
        '
        Me.btnCS1.IncrementValue = 0
        Me.btnCS1.Location = New System.Drawing.Point(87, 20)
        Me.btnCS1.Name = "btnCS1"
        Me.btnCS1.Size = New System.Drawing.Size(57, 50)
        Me.btnCS1.TabIndex = 184
        Me.btnCS1.Text = "1 ft"
        Me.btnCS1.UseVisualStyleBackColor = True
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.Location = New System.Drawing.Point(226, 6)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(31, 14)
        Me.Label47.TabIndex = 175
        Me.Label47.Text = "High"
        Me.Label47.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(152, 6)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(52, 14)
        Me.Label12.TabIndex = 170
        Me.Label12.Text = "Medium"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(100, 6)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(31, 14)
        Me.Label13.TabIndex = 169
        Me.Label13.Text = "Low"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel23
        '
        Me.Panel23.Controls.Add(Me.btnEC3)
        Me.Panel23.Controls.Add(Me.btnEC2)
        Me.Panel23.Controls.Add(Me.btnEC1)
        Me.Panel23.Controls.Add(Me.lblEdge)
        Me.Panel23.Controls.Add(Me.lblTen)
        Me.Panel23.Controls.Add(Me.lblPatch)
        Me.Panel23.Controls.Add(Me.lblERav)
        Me.Panel23.Location = New System.Drawing.Point(283, 335)
        Me.Panel23.Name = "Panel23"
        Me.Panel23.Size = New System.Drawing.Size(274, 77)
        Me.Panel23.TabIndex = 173
        '
        'btnEC3
        '
        Me.btnEC3.IncrementValue = 0
        Me.btnEC3.Location = New System.Drawing.Point(213, 20)
        Me.btnEC3.Name = "btnEC3"
        Me.btnEC3.Size = New System.Drawing.Size(57, 50)
        Me.btnEC3.TabIndex = 186
        Me.btnEC3.Text = "1 ft"
        Me.btnEC3.UseVisualStyleBackColor = True
        '
        'btnEC2
        '
        Me.btnEC2.IncrementValue = 0
        Me.btnEC2.Location = New System.Drawing.Point(150, 20)
        Me.btnEC2.Name = "btnEC2"
        Me.btnEC2.Size = New System.Drawing.Size(57, 50)
        Me.btnEC2.TabIndex = 185
        Me.btnEC2.Text = "1 ft"
        Me.btnEC2.UseVisualStyleBackColor = True
        '
        'btnEC1
        '
        Me.btnEC1.IncrementValue = 0
        Me.btnEC1.Location = New System.Drawing.Point(87, 20)
        Me.btnEC1.Name = "btnEC1"
        Me.btnEC1.Size = New System.Drawing.Size(57, 50)
        Me.btnEC1.TabIndex = 184
        Me.btnEC1.Text = "1 ft"
        Me.btnEC1.UseVisualStyleBackColor = True
        '
        'Panel21
        '
        Me.Panel21.Controls.Add(Me.Label20)
        Me.Panel21.Controls.Add(Me.Label21)
        Me.Panel21.Controls.Add(Me.Label22)
        Me.Panel21.Controls.Add(Me.cboF1)
        Me.Panel21.Controls.Add(Me.lblFlush)
        Me.Panel21.Controls.Add(Me.cboF2)
        Me.Panel21.Controls.Add(Me.cboF3)
        Me.Panel21.Location = New System.Drawing.Point(3, 418)
        Me.Panel21.Name = "Panel21"
        Me.Panel21.Size = New System.Drawing.Size(274, 51)
        Me.Panel21.TabIndex = 171
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(226, 7)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(31, 14)
        Me.Label20.TabIndex = 174
        Me.Label20.Text = "High"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(152, 7)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(52, 14)
        Me.Label21.TabIndex = 173
        Me.Label21.Text = "Medium"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(100, 7)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(31, 14)
        Me.Label22.TabIndex = 172
        Me.Label22.Text = "Low"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel22
        '
        Me.Panel22.Controls.Add(Me.Label17)
        Me.Panel22.Controls.Add(Me.Label18)
        Me.Panel22.Controls.Add(Me.Label19)
        Me.Panel22.Controls.Add(Me.cboR1)
        Me.Panel22.Controls.Add(Me.lblRav)
        Me.Panel22.Controls.Add(Me.cboR3)
        Me.Panel22.Controls.Add(Me.cboR2)
        Me.Panel22.Location = New System.Drawing.Point(283, 418)
        Me.Panel22.Name = "Panel22"
        Me.Panel22.Size = New System.Drawing.Size(274, 51)
        Me.Panel22.TabIndex = 172
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(225, 7)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(31, 14)
        Me.Label17.TabIndex = 174
        Me.Label17.Text = "High"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(151, 7)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(52, 14)
        Me.Label18.TabIndex = 173
        Me.Label18.Text = "Medium"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(99, 7)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(31, 14)
        Me.Label19.TabIndex = 172
        Me.Label19.Text = "Low"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(226, 6)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(31, 14)
        Me.Label10.TabIndex = 171
        Me.Label10.Text = "High"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmnuComboReset
        '
        Me.cmnuComboReset.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmnuReset, Me.cmnuResetAll})
        Me.cmnuComboReset.Name = "cmnuComboReset"
        Me.cmnuComboReset.Size = New System.Drawing.Size(120, 48)
        '
        'cmnuReset
        '
        Me.cmnuReset.Name = "cmnuReset"
        Me.cmnuReset.Size = New System.Drawing.Size(119, 22)
        Me.cmnuReset.Text = "Reset"
        '
        'cmnuResetAll
        '
        Me.cmnuResetAll.Name = "cmnuResetAll"
        Me.cmnuResetAll.Size = New System.Drawing.Size(119, 22)
        Me.cmnuResetAll.Text = "Reset All"
        '
        'frmFlex
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(999, 687)
        Me.Controls.Add(Me.Panel7)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmFlex"
        Me.Text = "Flexible Ratings"
        Me.Controls.SetChildIndex(Me.Panel7, 0)
        Me.Panel7.ResumeLayout(False)
        Me.fpnlDistresses.ResumeLayout(False)
        Me.Panel12.ResumeLayout(False)
        Me.Panel12.PerformLayout()
        Me.Panel13.ResumeLayout(False)
        Me.Panel13.PerformLayout()
        Me.Panel14.ResumeLayout(False)
        Me.Panel14.PerformLayout()
        Me.Panel15.ResumeLayout(False)
        Me.Panel15.PerformLayout()
        Me.Panel16.ResumeLayout(False)
        Me.Panel16.PerformLayout()
        Me.Panel17.ResumeLayout(False)
        Me.Panel17.PerformLayout()
        Me.Panel18.ResumeLayout(False)
        Me.Panel18.PerformLayout()
        Me.Panel19.ResumeLayout(False)
        Me.Panel19.PerformLayout()
        Me.Panel20.ResumeLayout(False)
        Me.Panel20.PerformLayout()
        Me.Panel23.ResumeLayout(False)
        Me.Panel23.PerformLayout()
        Me.Panel21.ResumeLayout(False)
        Me.Panel21.PerformLayout()
        Me.Panel22.ResumeLayout(False)
        Me.Panel22.PerformLayout()
        Me.cmnuComboReset.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
