<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSetSeg
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents radRigid As System.Windows.Forms.RadioButton
    Friend WithEvents radFlex As System.Windows.Forms.RadioButton
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtLen As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtSegBMP As System.Windows.Forms.TextBox
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents grpDMI As System.Windows.Forms.GroupBox
    Friend WithEvents radNew As System.Windows.Forms.RadioButton
    Friend WithEvents radCurrent As System.Windows.Forms.RadioButton
    Friend WithEvents cboLane As System.Windows.Forms.ComboBox
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSetSeg))
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.radRigid = New System.Windows.Forms.RadioButton
        Me.radFlex = New System.Windows.Forms.RadioButton
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtLen = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtSegBMP = New System.Windows.Forms.TextBox
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnOk = New System.Windows.Forms.Button
        Me.Label8 = New System.Windows.Forms.Label
        Me.cboLane = New System.Windows.Forms.ComboBox
        Me.grpDMI = New System.Windows.Forms.GroupBox
        Me.radNew = New System.Windows.Forms.RadioButton
        Me.radCurrent = New System.Windows.Forms.RadioButton
        Me.GroupBox2.SuspendLayout()
        Me.grpDMI.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.radRigid)
        Me.GroupBox2.Controls.Add(Me.radFlex)
        Me.GroupBox2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(8, 96)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(224, 72)
        Me.GroupBox2.TabIndex = 26
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Pavement Type"
        '
        'radRigid
        '
        Me.radRigid.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radRigid.Location = New System.Drawing.Point(8, 40)
        Me.radRigid.Name = "radRigid"
        Me.radRigid.Size = New System.Drawing.Size(104, 24)
        Me.radRigid.TabIndex = 5
        Me.radRigid.Text = "Rigid"
        '
        'radFlex
        '
        Me.radFlex.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radFlex.Location = New System.Drawing.Point(8, 16)
        Me.radFlex.Name = "radFlex"
        Me.radFlex.Size = New System.Drawing.Size(104, 24)
        Me.radFlex.TabIndex = 4
        Me.radFlex.Text = "Flexible"
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(8, 32)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(120, 23)
        Me.Label6.TabIndex = 25
        Me.Label6.Text = "Segment Length:"
        '
        'txtLen
        '
        Me.txtLen.BackColor = System.Drawing.SystemColors.Window
        Me.txtLen.Location = New System.Drawing.Point(128, 32)
        Me.txtLen.Name = "txtLen"
        Me.txtLen.Size = New System.Drawing.Size(56, 20)
        Me.txtLen.TabIndex = 2
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(8, 8)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(120, 23)
        Me.Label5.TabIndex = 24
        Me.Label5.Text = "Seg BMP:"
        '
        'txtSegBMP
        '
        Me.txtSegBMP.BackColor = System.Drawing.SystemColors.Window
        Me.txtSegBMP.Location = New System.Drawing.Point(128, 8)
        Me.txtSegBMP.Name = "txtSegBMP"
        Me.txtSegBMP.Size = New System.Drawing.Size(56, 20)
        Me.txtSegBMP.TabIndex = 1
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.SystemColors.Control
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnCancel.Location = New System.Drawing.Point(196, 257)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 7
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'btnOk
        '
        Me.btnOk.BackColor = System.Drawing.SystemColors.Control
        Me.btnOk.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnOk.Location = New System.Drawing.Point(276, 257)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(75, 23)
        Me.btnOk.TabIndex = 6
        Me.btnOk.Text = "OK"
        Me.btnOk.UseVisualStyleBackColor = False
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(8, 65)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(120, 23)
        Me.Label8.TabIndex = 28
        Me.Label8.Text = "Lane(s) Rated:"
        '
        'cboLane
        '
        Me.cboLane.BackColor = System.Drawing.SystemColors.Window
        Me.cboLane.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLane.Location = New System.Drawing.Point(128, 64)
        Me.cboLane.Name = "cboLane"
        Me.cboLane.Size = New System.Drawing.Size(136, 22)
        Me.cboLane.TabIndex = 3
        '
        'grpDMI
        '
        Me.grpDMI.Controls.Add(Me.radNew)
        Me.grpDMI.Controls.Add(Me.radCurrent)
        Me.grpDMI.Enabled = False
        Me.grpDMI.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpDMI.Location = New System.Drawing.Point(8, 174)
        Me.grpDMI.Name = "grpDMI"
        Me.grpDMI.Size = New System.Drawing.Size(246, 78)
        Me.grpDMI.TabIndex = 29
        Me.grpDMI.TabStop = False
        Me.grpDMI.Text = "DMI"
        '
        'radNew
        '
        Me.radNew.AutoSize = True
        Me.radNew.Location = New System.Drawing.Point(6, 43)
        Me.radNew.Name = "radNew"
        Me.radNew.Size = New System.Drawing.Size(237, 18)
        Me.radNew.TabIndex = 1
        Me.radNew.Text = "Set DMI distance to new segment BMP"
        Me.radNew.UseVisualStyleBackColor = True
        '
        'radCurrent
        '
        Me.radCurrent.AutoSize = True
        Me.radCurrent.Checked = True
        Me.radCurrent.Location = New System.Drawing.Point(6, 19)
        Me.radCurrent.Name = "radCurrent"
        Me.radCurrent.Size = New System.Drawing.Size(170, 18)
        Me.radCurrent.TabIndex = 0
        Me.radCurrent.TabStop = True
        Me.radCurrent.Text = "Keep current DMI distance"
        Me.radCurrent.UseVisualStyleBackColor = True
        '
        'frmSetSeg
        '
        Me.AcceptButton = Me.btnOk
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(363, 292)
        Me.Controls.Add(Me.grpDMI)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.cboLane)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtLen)
        Me.Controls.Add(Me.txtSegBMP)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOk)
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmSetSeg"
        Me.GroupBox2.ResumeLayout(False)
        Me.grpDMI.ResumeLayout(False)
        Me.grpDMI.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
