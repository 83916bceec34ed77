<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNewRd
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Private components As System.ComponentModel.IContainer
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtRdEMP As System.Windows.Forms.TextBox
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtSegBMP As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents radFlex As System.Windows.Forms.RadioButton
    Friend WithEvents radRigid As System.Windows.Forms.RadioButton
    Friend WithEvents ContextMenu1 As System.Windows.Forms.ContextMenu
    Friend WithEvents cboLane As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents chkReverse As System.Windows.Forms.CheckBox
    Friend WithEvents cboLen As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtRater As System.Windows.Forms.TextBox
    Friend WithEvents btnFind As System.Windows.Forms.Button
    Friend WithEvents txtRoadNumber As System.Windows.Forms.TextBox
    Friend WithEvents txtRoadName As System.Windows.Forms.TextBox
    Friend WithEvents chkDMI As System.Windows.Forms.CheckBox
    Friend WithEvents pnlDMI As System.Windows.Forms.Panel
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents cboSerial As System.Windows.Forms.ComboBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents txtRdBMP As System.Windows.Forms.TextBox
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNewRd))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtRdBMP = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtRdEMP = New System.Windows.Forms.TextBox()
        Me.btnOk = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtSegBMP = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.radRigid = New System.Windows.Forms.RadioButton()
        Me.radFlex = New System.Windows.Forms.RadioButton()
        Me.ContextMenu1 = New System.Windows.Forms.ContextMenu()
        Me.cboLane = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.chkReverse = New System.Windows.Forms.CheckBox()
        Me.cboLen = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtRater = New System.Windows.Forms.TextBox()
        Me.btnFind = New System.Windows.Forms.Button()
        Me.txtRoadNumber = New System.Windows.Forms.TextBox()
        Me.txtRoadName = New System.Windows.Forms.TextBox()
        Me.chkDMI = New System.Windows.Forms.CheckBox()
        Me.pnlDMI = New System.Windows.Forms.Panel()
        Me.cboSerial = New System.Windows.Forms.ComboBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.GroupBox2.SuspendLayout()
        Me.pnlDMI.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(8, 60)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(120, 23)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Road Number:"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(8, 84)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(120, 23)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Road Name:"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(8, 116)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(120, 23)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Road's BMP:"
        '
        'txtRdBMP
        '
        Me.txtRdBMP.BackColor = System.Drawing.SystemColors.Window
        Me.txtRdBMP.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRdBMP.Location = New System.Drawing.Point(128, 116)
        Me.txtRdBMP.Name = "txtRdBMP"
        Me.txtRdBMP.Size = New System.Drawing.Size(56, 20)
        Me.txtRdBMP.TabIndex = 4
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(8, 140)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(120, 23)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Road's EMP:"
        '
        'txtRdEMP
        '
        Me.txtRdEMP.BackColor = System.Drawing.SystemColors.Window
        Me.txtRdEMP.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRdEMP.Location = New System.Drawing.Point(128, 140)
        Me.txtRdEMP.Name = "txtRdEMP"
        Me.txtRdEMP.Size = New System.Drawing.Size(56, 20)
        Me.txtRdEMP.TabIndex = 5
        '
        'btnOk
        '
        Me.btnOk.BackColor = System.Drawing.SystemColors.Control
        Me.btnOk.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOk.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnOk.Location = New System.Drawing.Point(471, 325)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(75, 23)
        Me.btnOk.TabIndex = 11
        Me.btnOk.Text = "OK"
        Me.btnOk.UseVisualStyleBackColor = False
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.SystemColors.Control
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnCancel.Location = New System.Drawing.Point(391, 325)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 12
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(8, 172)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(120, 23)
        Me.Label5.TabIndex = 13
        Me.Label5.Text = "First Seg BMP:"
        '
        'txtSegBMP
        '
        Me.txtSegBMP.BackColor = System.Drawing.SystemColors.Window
        Me.txtSegBMP.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSegBMP.Location = New System.Drawing.Point(128, 172)
        Me.txtSegBMP.Name = "txtSegBMP"
        Me.txtSegBMP.Size = New System.Drawing.Size(56, 20)
        Me.txtSegBMP.TabIndex = 6
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(8, 196)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(120, 23)
        Me.Label6.TabIndex = 15
        Me.Label6.Text = "Segment Lengths:"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.radRigid)
        Me.GroupBox2.Controls.Add(Me.radFlex)
        Me.GroupBox2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(8, 260)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(224, 48)
        Me.GroupBox2.TabIndex = 9
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Pavement Type"
        '
        'radRigid
        '
        Me.radRigid.Location = New System.Drawing.Point(112, 16)
        Me.radRigid.Name = "radRigid"
        Me.radRigid.Size = New System.Drawing.Size(104, 24)
        Me.radRigid.TabIndex = 1
        Me.radRigid.Text = "Rigid"
        '
        'radFlex
        '
        Me.radFlex.Location = New System.Drawing.Point(8, 16)
        Me.radFlex.Name = "radFlex"
        Me.radFlex.Size = New System.Drawing.Size(104, 24)
        Me.radFlex.TabIndex = 0
        Me.radFlex.Text = "Flexible"
        '
        'cboLane
        '
        Me.cboLane.BackColor = System.Drawing.SystemColors.Window
        Me.cboLane.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLane.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboLane.Location = New System.Drawing.Point(128, 228)
        Me.cboLane.Name = "cboLane"
        Me.cboLane.Size = New System.Drawing.Size(152, 22)
        Me.cboLane.TabIndex = 8
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(8, 228)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(120, 23)
        Me.Label8.TabIndex = 19
        Me.Label8.Text = "Lane(s) Rated:"
        '
        'chkReverse
        '
        Me.chkReverse.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkReverse.Location = New System.Drawing.Point(306, 108)
        Me.chkReverse.Name = "chkReverse"
        Me.chkReverse.Size = New System.Drawing.Size(143, 24)
        Me.chkReverse.TabIndex = 10
        Me.chkReverse.Text = "Reverse Mileposts"
        '
        'cboLen
        '
        Me.cboLen.BackColor = System.Drawing.SystemColors.Window
        Me.cboLen.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboLen.Location = New System.Drawing.Point(128, 196)
        Me.cboLen.Name = "cboLen"
        Me.cboLen.Size = New System.Drawing.Size(104, 22)
        Me.cboLen.TabIndex = 7
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Red
        Me.Label7.Location = New System.Drawing.Point(8, 329)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(100, 16)
        Me.Label7.TabIndex = 21
        Me.Label7.Text = "* Is required"
        '
        'Label9
        '
        Me.Label9.ForeColor = System.Drawing.Color.Red
        Me.Label9.Location = New System.Drawing.Point(284, 231)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(16, 15)
        Me.Label9.TabIndex = 22
        Me.Label9.Text = "*"
        '
        'Label10
        '
        Me.Label10.ForeColor = System.Drawing.Color.Red
        Me.Label10.Location = New System.Drawing.Point(232, 196)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(16, 16)
        Me.Label10.TabIndex = 23
        Me.Label10.Text = "*"
        '
        'Label11
        '
        Me.Label11.ForeColor = System.Drawing.Color.Red
        Me.Label11.Location = New System.Drawing.Point(184, 172)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(16, 16)
        Me.Label11.TabIndex = 24
        Me.Label11.Text = "*"
        '
        'Label12
        '
        Me.Label12.ForeColor = System.Drawing.Color.Red
        Me.Label12.Location = New System.Drawing.Point(184, 140)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(16, 16)
        Me.Label12.TabIndex = 25
        Me.Label12.Text = "*"
        '
        'Label13
        '
        Me.Label13.ForeColor = System.Drawing.Color.Red
        Me.Label13.Location = New System.Drawing.Point(184, 116)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(11, 16)
        Me.Label13.TabIndex = 26
        Me.Label13.Text = "*"
        '
        'Label14
        '
        Me.Label14.ForeColor = System.Drawing.Color.Red
        Me.Label14.Location = New System.Drawing.Point(232, 60)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(16, 16)
        Me.Label14.TabIndex = 27
        Me.Label14.Text = "*"
        '
        'Label16
        '
        Me.Label16.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(8, 8)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(120, 23)
        Me.Label16.TabIndex = 29
        Me.Label16.Text = "Raters Initials:"
        '
        'txtRater
        '
        Me.txtRater.BackColor = System.Drawing.SystemColors.Window
        Me.txtRater.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRater.Location = New System.Drawing.Point(128, 8)
        Me.txtRater.MaxLength = 3
        Me.txtRater.Name = "txtRater"
        Me.txtRater.Size = New System.Drawing.Size(32, 20)
        Me.txtRater.TabIndex = 0
        '
        'btnFind
        '
        Me.btnFind.Location = New System.Drawing.Point(125, 34)
        Me.btnFind.Name = "btnFind"
        Me.btnFind.Size = New System.Drawing.Size(75, 23)
        Me.btnFind.TabIndex = 1
        Me.btnFind.Text = "Find Road"
        Me.btnFind.UseVisualStyleBackColor = True
        '
        'txtRoadNumber
        '
        Me.txtRoadNumber.Location = New System.Drawing.Point(128, 60)
        Me.txtRoadNumber.MaxLength = 5
        Me.txtRoadNumber.Name = "txtRoadNumber"
        Me.txtRoadNumber.Size = New System.Drawing.Size(100, 20)
        Me.txtRoadNumber.TabIndex = 2
        '
        'txtRoadName
        '
        Me.txtRoadName.Location = New System.Drawing.Point(128, 84)
        Me.txtRoadName.Name = "txtRoadName"
        Me.txtRoadName.Size = New System.Drawing.Size(318, 20)
        Me.txtRoadName.TabIndex = 3
        '
        'chkDMI
        '
        Me.chkDMI.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDMI.Location = New System.Drawing.Point(306, 129)
        Me.chkDMI.Name = "chkDMI"
        Me.chkDMI.Size = New System.Drawing.Size(160, 24)
        Me.chkDMI.TabIndex = 30
        Me.chkDMI.Text = "Use Nite Star NS-60 DMI"
        '
        'pnlDMI
        '
        Me.pnlDMI.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlDMI.Controls.Add(Me.cboSerial)
        Me.pnlDMI.Controls.Add(Me.Label23)
        Me.pnlDMI.Controls.Add(Me.Label22)
        Me.pnlDMI.Controls.Add(Me.Label17)
        Me.pnlDMI.Controls.Add(Me.Label15)
        Me.pnlDMI.Controls.Add(Me.Label24)
        Me.pnlDMI.Location = New System.Drawing.Point(306, 159)
        Me.pnlDMI.Name = "pnlDMI"
        Me.pnlDMI.Size = New System.Drawing.Size(238, 110)
        Me.pnlDMI.TabIndex = 31
        Me.pnlDMI.Visible = False
        '
        'cboSerial
        '
        Me.cboSerial.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSerial.FormattingEnabled = True
        Me.cboSerial.Location = New System.Drawing.Point(118, 53)
        Me.cboSerial.Name = "cboSerial"
        Me.cboSerial.Size = New System.Drawing.Size(100, 22)
        Me.cboSerial.TabIndex = 8
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(6, 56)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(110, 14)
        Me.Label23.TabIndex = 7
        Me.Label23.Text = "2.)  Select serial port:"
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(9, 21)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(209, 31)
        Me.Label22.TabIndex = 6
        Me.Label22.Text = "1.)  Connect RS-232 cable to DMI data port and pc serial port"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(6, 77)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(83, 14)
        Me.Label17.TabIndex = 1
        Me.Label17.Text = "3.)  Turn on DMI"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.ForeColor = System.Drawing.Color.Red
        Me.Label15.Location = New System.Drawing.Point(3, 6)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(194, 14)
        Me.Label15.TabIndex = 0
        Me.Label15.Text = "Before pressing ""OK"" do the following:"
        '
        'Label24
        '
        Me.Label24.ForeColor = System.Drawing.Color.Red
        Me.Label24.Location = New System.Drawing.Point(224, 53)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(16, 16)
        Me.Label24.TabIndex = 32
        Me.Label24.Text = "*"
        '
        'frmNewRd
        '
        Me.AcceptButton = Me.btnOk
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(550, 351)
        Me.Controls.Add(Me.pnlDMI)
        Me.Controls.Add(Me.chkDMI)
        Me.Controls.Add(Me.txtRoadName)
        Me.Controls.Add(Me.txtRoadNumber)
        Me.Controls.Add(Me.btnFind)
        Me.Controls.Add(Me.txtRater)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.cboLen)
        Me.Controls.Add(Me.chkReverse)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.cboLane)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtSegBMP)
        Me.Controls.Add(Me.txtRdEMP)
        Me.Controls.Add(Me.txtRdBMP)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmNewRd"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "New Road"
        Me.GroupBox2.ResumeLayout(False)
        Me.pnlDMI.ResumeLayout(False)
        Me.pnlDMI.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
