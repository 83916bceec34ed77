<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUpload
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmUpload))
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.cboCounty = New System.Windows.Forms.ComboBox
        Me.txtUserName = New System.Windows.Forms.TextBox
        Me.txtPassword = New System.Windows.Forms.TextBox
        Me.btnStart = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.pnlProgress = New System.Windows.Forms.Panel
        Me.lblProcessed = New System.Windows.Forms.Label
        Me.pnlResults = New System.Windows.Forms.Panel
        Me.btnTryAgain = New System.Windows.Forms.Button
        Me.dgErrors = New System.Windows.Forms.DataGridView
        Me.lnkShowDetails = New System.Windows.Forms.LinkLabel
        Me.lblFailed = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.lblSuccess = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.btnClose = New System.Windows.Forms.Button
        Me.btnResultsNext = New System.Windows.Forms.Button
        Me.pnlComplete = New System.Windows.Forms.Panel
        Me.Button1 = New System.Windows.Forms.Button
        Me.btnComplete = New System.Windows.Forms.Button
        Me.Label7 = New System.Windows.Forms.Label
        Me.pnlProgress.SuspendLayout()
        Me.pnlResults.SuspendLayout()
        CType(Me.dgErrors, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlComplete.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 47)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(773, 72)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = resources.GetString("Label1.Text")
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(323, 181)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(43, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "County:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(303, 208)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(63, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "User Name:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(310, 234)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(56, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Password:"
        '
        'cboCounty
        '
        Me.cboCounty.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCounty.FormattingEnabled = True
        Me.cboCounty.Location = New System.Drawing.Point(372, 178)
        Me.cboCounty.Name = "cboCounty"
        Me.cboCounty.Size = New System.Drawing.Size(121, 21)
        Me.cboCounty.TabIndex = 4
        '
        'txtUserName
        '
        Me.txtUserName.Location = New System.Drawing.Point(372, 205)
        Me.txtUserName.Name = "txtUserName"
        Me.txtUserName.Size = New System.Drawing.Size(121, 20)
        Me.txtUserName.TabIndex = 5
        '
        'txtPassword
        '
        Me.txtPassword.Location = New System.Drawing.Point(372, 231)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.Size = New System.Drawing.Size(121, 20)
        Me.txtPassword.TabIndex = 6
        Me.txtPassword.UseSystemPasswordChar = True
        '
        'btnStart
        '
        Me.btnStart.Location = New System.Drawing.Point(667, 397)
        Me.btnStart.Name = "btnStart"
        Me.btnStart.Size = New System.Drawing.Size(123, 23)
        Me.btnStart.TabIndex = 7
        Me.btnStart.Text = "Start Uploading..."
        Me.btnStart.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(586, 397)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 23)
        Me.Button2.TabIndex = 8
        Me.Button2.Text = "Cancel"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(11, 32)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(130, 23)
        Me.ProgressBar1.TabIndex = 9
        '
        'Timer1
        '
        '
        'pnlProgress
        '
        Me.pnlProgress.Controls.Add(Me.lblProcessed)
        Me.pnlProgress.Controls.Add(Me.ProgressBar1)
        Me.pnlProgress.Location = New System.Drawing.Point(631, 305)
        Me.pnlProgress.Name = "pnlProgress"
        Me.pnlProgress.Size = New System.Drawing.Size(136, 73)
        Me.pnlProgress.TabIndex = 10
        Me.pnlProgress.Visible = False
        '
        'lblProcessed
        '
        Me.lblProcessed.Location = New System.Drawing.Point(11, 14)
        Me.lblProcessed.Name = "lblProcessed"
        Me.lblProcessed.Size = New System.Drawing.Size(130, 15)
        Me.lblProcessed.TabIndex = 10
        Me.lblProcessed.Text = "Label5"
        '
        'pnlResults
        '
        Me.pnlResults.Controls.Add(Me.btnTryAgain)
        Me.pnlResults.Controls.Add(Me.dgErrors)
        Me.pnlResults.Controls.Add(Me.lnkShowDetails)
        Me.pnlResults.Controls.Add(Me.lblFailed)
        Me.pnlResults.Controls.Add(Me.Label8)
        Me.pnlResults.Controls.Add(Me.lblSuccess)
        Me.pnlResults.Controls.Add(Me.Label6)
        Me.pnlResults.Controls.Add(Me.Label5)
        Me.pnlResults.Controls.Add(Me.btnClose)
        Me.pnlResults.Controls.Add(Me.btnResultsNext)
        Me.pnlResults.Location = New System.Drawing.Point(250, 63)
        Me.pnlResults.Name = "pnlResults"
        Me.pnlResults.Size = New System.Drawing.Size(318, 188)
        Me.pnlResults.TabIndex = 12
        Me.pnlResults.Visible = False
        '
        'btnTryAgain
        '
        Me.btnTryAgain.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnTryAgain.Location = New System.Drawing.Point(159, 162)
        Me.btnTryAgain.Name = "btnTryAgain"
        Me.btnTryAgain.Size = New System.Drawing.Size(75, 23)
        Me.btnTryAgain.TabIndex = 9
        Me.btnTryAgain.Text = "&Try Again"
        Me.btnTryAgain.UseVisualStyleBackColor = True
        '
        'dgErrors
        '
        Me.dgErrors.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgErrors.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgErrors.Location = New System.Drawing.Point(18, 214)
        Me.dgErrors.Name = "dgErrors"
        Me.dgErrors.Size = New System.Drawing.Size(285, 150)
        Me.dgErrors.TabIndex = 8
        '
        'lnkShowDetails
        '
        Me.lnkShowDetails.AutoSize = True
        Me.lnkShowDetails.Location = New System.Drawing.Point(271, 192)
        Me.lnkShowDetails.Name = "lnkShowDetails"
        Me.lnkShowDetails.Size = New System.Drawing.Size(69, 13)
        Me.lnkShowDetails.TabIndex = 7
        Me.lnkShowDetails.TabStop = True
        Me.lnkShowDetails.Text = "Show Details"
        Me.lnkShowDetails.Visible = False
        '
        'lblFailed
        '
        Me.lblFailed.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFailed.Location = New System.Drawing.Point(182, 187)
        Me.lblFailed.Name = "lblFailed"
        Me.lblFailed.Size = New System.Drawing.Size(83, 23)
        Me.lblFailed.TabIndex = 6
        Me.lblFailed.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(15, 192)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(130, 13)
        Me.Label8.TabIndex = 5
        Me.Label8.Text = "Records Failed to Upload:"
        '
        'lblSuccess
        '
        Me.lblSuccess.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSuccess.Location = New System.Drawing.Point(182, 154)
        Me.lblSuccess.Name = "lblSuccess"
        Me.lblSuccess.Size = New System.Drawing.Size(83, 23)
        Me.lblSuccess.TabIndex = 4
        Me.lblSuccess.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(15, 159)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(161, 13)
        Me.Label6.TabIndex = 3
        Me.Label6.Text = "Records Uploaded Successfully:"
        '
        'Label5
        '
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label5.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(0, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Padding = New System.Windows.Forms.Padding(5)
        Me.Label5.Size = New System.Drawing.Size(318, 154)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = resources.GetString("Label5.Text")
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.Location = New System.Drawing.Point(78, 162)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 1
        Me.btnClose.Text = "&Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnResultsNext
        '
        Me.btnResultsNext.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnResultsNext.Location = New System.Drawing.Point(240, 162)
        Me.btnResultsNext.Name = "btnResultsNext"
        Me.btnResultsNext.Size = New System.Drawing.Size(75, 23)
        Me.btnResultsNext.TabIndex = 0
        Me.btnResultsNext.Text = "&Next"
        Me.btnResultsNext.UseVisualStyleBackColor = True
        '
        'pnlComplete
        '
        Me.pnlComplete.Controls.Add(Me.Button1)
        Me.pnlComplete.Controls.Add(Me.btnComplete)
        Me.pnlComplete.Controls.Add(Me.Label7)
        Me.pnlComplete.Location = New System.Drawing.Point(12, 268)
        Me.pnlComplete.Name = "pnlComplete"
        Me.pnlComplete.Size = New System.Drawing.Size(234, 137)
        Me.pnlComplete.TabIndex = 13
        Me.pnlComplete.Visible = False
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button1.Location = New System.Drawing.Point(75, 111)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 5
        Me.Button1.Text = "&Close"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'btnComplete
        '
        Me.btnComplete.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnComplete.Location = New System.Drawing.Point(156, 111)
        Me.btnComplete.Name = "btnComplete"
        Me.btnComplete.Size = New System.Drawing.Size(75, 23)
        Me.btnComplete.TabIndex = 4
        Me.btnComplete.Text = "Co&mplete"
        Me.btnComplete.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label7.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(0, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Padding = New System.Windows.Forms.Padding(5)
        Me.Label7.Size = New System.Drawing.Size(234, 152)
        Me.Label7.TabIndex = 3
        Me.Label7.Text = resources.GetString("Label7.Text")
        '
        'frmUpload
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(797, 428)
        Me.Controls.Add(Me.pnlComplete)
        Me.Controls.Add(Me.pnlResults)
        Me.Controls.Add(Me.pnlProgress)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.btnStart)
        Me.Controls.Add(Me.txtPassword)
        Me.Controls.Add(Me.txtUserName)
        Me.Controls.Add(Me.cboCounty)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmUpload"
        Me.Text = "Upload Wizard"
        Me.pnlProgress.ResumeLayout(False)
        Me.pnlResults.ResumeLayout(False)
        Me.pnlResults.PerformLayout()
        CType(Me.dgErrors, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlComplete.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cboCounty As System.Windows.Forms.ComboBox
    Friend WithEvents txtUserName As System.Windows.Forms.TextBox
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents btnStart As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents pnlProgress As System.Windows.Forms.Panel
    Friend WithEvents lblProcessed As System.Windows.Forms.Label
    Friend WithEvents pnlResults As System.Windows.Forms.Panel
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnResultsNext As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lnkShowDetails As System.Windows.Forms.LinkLabel
    Friend WithEvents lblFailed As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lblSuccess As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents dgErrors As System.Windows.Forms.DataGridView
    Friend WithEvents btnTryAgain As System.Windows.Forms.Button
    Friend WithEvents pnlComplete As System.Windows.Forms.Panel
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents btnComplete As System.Windows.Forms.Button
End Class
