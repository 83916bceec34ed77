<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents mnuMain As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuNewRoad As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDownload As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuUpload As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuReports As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFlexSummary As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRigidSummary As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFlexQuantities As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRigidQuantities As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFlexCondPercent As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFlexCondQuantities As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRigidCondPercent As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRigidCondQuantities As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tcRating As System.Windows.Forms.TabControl
    Friend WithEvents sbMain As System.Windows.Forms.StatusBar
    Friend WithEvents sbpStatus As System.Windows.Forms.StatusBarPanel
    Friend WithEvents pnlRoads As System.Windows.Forms.Panel
    Friend WithEvents tvRoads As System.Windows.Forms.TreeView
    Friend WithEvents pnlRoadOrder As System.Windows.Forms.Panel
    Friend WithEvents rbByNumber As System.Windows.Forms.RadioButton
    Friend WithEvents rbByName As System.Windows.Forms.RadioButton
    Friend WithEvents splRoads As System.Windows.Forms.Splitter
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.mnuMain = New System.Windows.Forms.MenuStrip()
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuNewRoad = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDownload = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuUpload = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuReports = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFlexSummary = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRigidSummary = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFlexQuantities = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRigidQuantities = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFlexCondPercent = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFlexCondQuantities = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRigidCondPercent = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRigidCondQuantities = New System.Windows.Forms.ToolStripMenuItem()
        Me.tcRating = New System.Windows.Forms.TabControl()
        Me.sbMain = New System.Windows.Forms.StatusBar()
        Me.sbpStatus = New System.Windows.Forms.StatusBarPanel()
        Me.pnlRoads = New System.Windows.Forms.Panel()
        Me.tvRoads = New System.Windows.Forms.TreeView()
        Me.pnlRoadOrder = New System.Windows.Forms.Panel()
        Me.rbByNumber = New System.Windows.Forms.RadioButton()
        Me.rbByName = New System.Windows.Forms.RadioButton()
        Me.splRoads = New System.Windows.Forms.Splitter()
        Me.mnuMain.SuspendLayout()
        Me.pnlRoads.SuspendLayout()
        Me.pnlRoadOrder.SuspendLayout()
        CType(Me.sbpStatus, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'mnuMain
        '
        Me.mnuMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuReports})
        Me.mnuMain.Location = New System.Drawing.Point(0, 0)
        Me.mnuMain.Name = "mnuMain"
        Me.mnuMain.Size = New System.Drawing.Size(1016, 24)
        Me.mnuMain.TabIndex = 0
        '
        'mnuFile
        '
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuNewRoad, Me.mnuDownload, Me.mnuUpload, Me.mnuDelete, Me.mnuExit})
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Text = "&File"
        '
        'mnuNewRoad
        '
        Me.mnuNewRoad.Name = "mnuNewRoad"
        Me.mnuNewRoad.Text = "&New Road..."
        '
        'mnuDownload
        '
        Me.mnuDownload.Name = "mnuDownload"
        Me.mnuDownload.Text = "&Download Road Log..."
        '
        'mnuUpload
        '
        Me.mnuUpload.Name = "mnuUpload"
        Me.mnuUpload.Text = "&Upload Ratings..."
        '
        'mnuDelete
        '
        Me.mnuDelete.Name = "mnuDelete"
        Me.mnuDelete.Text = "De&lete Ratings..."
        '
        'mnuExit
        '
        Me.mnuExit.Name = "mnuExit"
        Me.mnuExit.Text = "E&xit"
        '
        'mnuReports
        '
        Me.mnuReports.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFlexSummary, Me.mnuRigidSummary, Me.mnuFlexQuantities, Me.mnuRigidQuantities, Me.mnuFlexCondPercent, Me.mnuFlexCondQuantities, Me.mnuRigidCondPercent, Me.mnuRigidCondQuantities})
        Me.mnuReports.Name = "mnuReports"
        Me.mnuReports.Text = "&Reports"
        '
        'mnuFlexSummary
        '
        Me.mnuFlexSummary.Name = "mnuFlexSummary"
        Me.mnuFlexSummary.Text = "&Flexible Summary (Percent)"
        '
        'mnuRigidSummary
        '
        Me.mnuRigidSummary.Name = "mnuRigidSummary"
        Me.mnuRigidSummary.Text = "&Rigid Summary (Percent)"
        '
        'mnuFlexQuantities
        '
        Me.mnuFlexQuantities.Name = "mnuFlexQuantities"
        Me.mnuFlexQuantities.Text = "Flexible Summary (&Quantities)"
        '
        'mnuRigidQuantities
        '
        Me.mnuRigidQuantities.Name = "mnuRigidQuantities"
        Me.mnuRigidQuantities.Text = "Rigid Summary (Q&uantities)"
        '
        'mnuFlexCondPercent
        '
        Me.mnuFlexCondPercent.Name = "mnuFlexCondPercent"
        Me.mnuFlexCondPercent.Text = "Flexible &Condition (Percent)"
        '
        'mnuFlexCondQuantities
        '
        Me.mnuFlexCondQuantities.Name = "mnuFlexCondQuantities"
        Me.mnuFlexCondQuantities.Text = "Flexible Condition (Qu&antities)"
        '
        'mnuRigidCondPercent
        '
        Me.mnuRigidCondPercent.Name = "mnuRigidCondPercent"
        Me.mnuRigidCondPercent.Text = "Rigid Con&dition (Percent)"
        '
        'mnuRigidCondQuantities
        '
        Me.mnuRigidCondQuantities.Name = "mnuRigidCondQuantities"
        Me.mnuRigidCondQuantities.Text = "Rigid Condition (Quan&tities)"
        '
        'tcRating
        '
        Me.tcRating.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tcRating.Location = New System.Drawing.Point(263, 24)
        Me.tcRating.Name = "tcRating"
        Me.tcRating.SelectedIndex = 0
        Me.tcRating.Size = New System.Drawing.Size(753, 682)
        Me.tcRating.TabIndex = 1
        '
        'pnlRoads
        '
        Me.pnlRoads.Controls.Add(Me.tvRoads)
        Me.pnlRoads.Controls.Add(Me.pnlRoadOrder)
        Me.pnlRoads.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlRoads.Location = New System.Drawing.Point(0, 24)
        Me.pnlRoads.Name = "pnlRoads"
        Me.pnlRoads.Size = New System.Drawing.Size(260, 682)
        Me.pnlRoads.TabIndex = 3
        '
        'tvRoads
        '
        Me.tvRoads.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tvRoads.HideSelection = False
        Me.tvRoads.Location = New System.Drawing.Point(0, 26)
        Me.tvRoads.Name = "tvRoads"
        Me.tvRoads.Size = New System.Drawing.Size(260, 656)
        Me.tvRoads.TabIndex = 1
        '
        'pnlRoadOrder
        '
        Me.pnlRoadOrder.Controls.Add(Me.rbByNumber)
        Me.pnlRoadOrder.Controls.Add(Me.rbByName)
        Me.pnlRoadOrder.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlRoadOrder.Location = New System.Drawing.Point(0, 0)
        Me.pnlRoadOrder.Name = "pnlRoadOrder"
        Me.pnlRoadOrder.Size = New System.Drawing.Size(260, 26)
        Me.pnlRoadOrder.TabIndex = 0
        '
        'rbByNumber
        '
        Me.rbByNumber.Checked = True
        Me.rbByNumber.Location = New System.Drawing.Point(6, 4)
        Me.rbByNumber.Name = "rbByNumber"
        Me.rbByNumber.Size = New System.Drawing.Size(100, 18)
        Me.rbByNumber.TabIndex = 0
        Me.rbByNumber.TabStop = True
        Me.rbByNumber.Text = "By &Number"
        '
        'rbByName
        '
        Me.rbByName.Location = New System.Drawing.Point(112, 4)
        Me.rbByName.Name = "rbByName"
        Me.rbByName.Size = New System.Drawing.Size(100, 18)
        Me.rbByName.TabIndex = 1
        Me.rbByName.Text = "By N&ame"
        '
        'splRoads
        '
        Me.splRoads.Location = New System.Drawing.Point(260, 24)
        Me.splRoads.Name = "splRoads"
        Me.splRoads.Size = New System.Drawing.Size(3, 682)
        Me.splRoads.TabIndex = 4
        Me.splRoads.TabStop = False
        '
        'sbMain
        '
        Me.sbMain.Location = New System.Drawing.Point(0, 706)
        Me.sbMain.Name = "sbMain"
        Me.sbMain.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.sbpStatus})
        Me.sbMain.ShowPanels = True
        Me.sbMain.Size = New System.Drawing.Size(1016, 22)
        Me.sbMain.TabIndex = 2
        '
        'sbpStatus
        '
        Me.sbpStatus.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        Me.sbpStatus.Name = "sbpStatus"
        Me.sbpStatus.Text = "Ready"
        '
        'frmMain
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(1016, 728)
        Me.Controls.Add(Me.tcRating)
        Me.Controls.Add(Me.splRoads)
        Me.Controls.Add(Me.pnlRoads)
        Me.Controls.Add(Me.sbMain)
        Me.Controls.Add(Me.mnuMain)
        Me.MainMenuStrip = Me.mnuMain
        Me.Name = "frmMain"
        Me.Text = "VisRate.NET"
        Me.mnuMain.ResumeLayout(False)
        Me.mnuMain.PerformLayout()
        Me.pnlRoads.ResumeLayout(False)
        Me.pnlRoadOrder.ResumeLayout(False)
        CType(Me.sbpStatus, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
