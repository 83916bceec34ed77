<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmClosing
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents lblQuestion As System.Windows.Forms.Label
    Friend WithEvents lblLane As System.Windows.Forms.Label
    Friend WithEvents cboLane As System.Windows.Forms.ComboBox
    Friend WithEvents btnYes As System.Windows.Forms.Button
    Friend WithEvents btnNo As System.Windows.Forms.Button
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblQuestion = New System.Windows.Forms.Label()
        Me.lblLane = New System.Windows.Forms.Label()
        Me.cboLane = New System.Windows.Forms.ComboBox()
        Me.btnYes = New System.Windows.Forms.Button()
        Me.btnNo = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblQuestion
        '
        Me.lblQuestion.Location = New System.Drawing.Point(12, 9)
        Me.lblQuestion.Name = "lblQuestion"
        Me.lblQuestion.Size = New System.Drawing.Size(320, 40)
        Me.lblQuestion.TabIndex = 0
        '
        'lblLane
        '
        Me.lblLane.Location = New System.Drawing.Point(12, 58)
        Me.lblLane.Name = "lblLane"
        Me.lblLane.Size = New System.Drawing.Size(90, 20)
        Me.lblLane.TabIndex = 1
        Me.lblLane.Text = "Lanes to rate:"
        '
        'cboLane
        '
        Me.cboLane.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLane.Location = New System.Drawing.Point(108, 55)
        Me.cboLane.Name = "cboLane"
        Me.cboLane.Size = New System.Drawing.Size(224, 21)
        Me.cboLane.TabIndex = 2
        '
        'btnYes
        '
        Me.btnYes.Location = New System.Drawing.Point(176, 92)
        Me.btnYes.Name = "btnYes"
        Me.btnYes.Size = New System.Drawing.Size(75, 23)
        Me.btnYes.TabIndex = 3
        Me.btnYes.Text = "Yes"
        '
        'btnNo
        '
        Me.btnNo.DialogResult = System.Windows.Forms.DialogResult.No
        Me.btnNo.Location = New System.Drawing.Point(257, 92)
        Me.btnNo.Name = "btnNo"
        Me.btnNo.Size = New System.Drawing.Size(75, 23)
        Me.btnNo.TabIndex = 4
        Me.btnNo.Text = "No"
        '
        'frmClosing
        '
        Me.AcceptButton = Me.btnYes
        Me.ClientSize = New System.Drawing.Size(344, 127)
        Me.Controls.Add(Me.lblQuestion)
        Me.Controls.Add(Me.lblLane)
        Me.Controls.Add(Me.cboLane)
        Me.Controls.Add(Me.btnYes)
        Me.Controls.Add(Me.btnNo)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmClosing"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "End of Road"
        Me.ResumeLayout(False)

    End Sub

End Class
