<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FlexibleRaters
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FlexibleRaters))
        Me.btnScrollUp = New System.Windows.Forms.Button()
        Me.imgArrow = New System.Windows.Forms.ImageList(Me.components)
        Me.btnScrollDown = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.timerScroll = New System.Windows.Forms.Timer(Me.components)
        Me.pnlScrollingControls = New System.Windows.Forms.Panel()
        Me.pnlControls = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button14 = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.pnlTransverse = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.pnlLongitudinal = New System.Windows.Forms.Panel()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.pnlAlligator = New System.Windows.Forms.Panel()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.pnlPatching = New System.Windows.Forms.Panel()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.Button13 = New System.Windows.Forms.Button()
        Me.Button15 = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.Button16 = New System.Windows.Forms.Button()
        Me.Button17 = New System.Windows.Forms.Button()
        Me.Button18 = New System.Windows.Forms.Button()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.Button19 = New System.Windows.Forms.Button()
        Me.Button20 = New System.Windows.Forms.Button()
        Me.Button21 = New System.Windows.Forms.Button()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.Button22 = New System.Windows.Forms.Button()
        Me.Button23 = New System.Windows.Forms.Button()
        Me.Button24 = New System.Windows.Forms.Button()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.Button25 = New System.Windows.Forms.Button()
        Me.Button26 = New System.Windows.Forms.Button()
        Me.Button27 = New System.Windows.Forms.Button()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.Button28 = New System.Windows.Forms.Button()
        Me.Button29 = New System.Windows.Forms.Button()
        Me.Button30 = New System.Windows.Forms.Button()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Panel13 = New System.Windows.Forms.Panel()
        Me.Button31 = New System.Windows.Forms.Button()
        Me.Button32 = New System.Windows.Forms.Button()
        Me.Button33 = New System.Windows.Forms.Button()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.pnlScrollingControls.SuspendLayout()
        Me.pnlControls.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.pnlTransverse.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.pnlLongitudinal.SuspendLayout()
        Me.pnlAlligator.SuspendLayout()
        Me.pnlPatching.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.Panel11.SuspendLayout()
        Me.Panel12.SuspendLayout()
        Me.Panel13.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnScrollUp
        '
        Me.btnScrollUp.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnScrollUp.ImageIndex = 0
        Me.btnScrollUp.ImageList = Me.imgArrow
        Me.btnScrollUp.Location = New System.Drawing.Point(3, 3)
        Me.btnScrollUp.Name = "btnScrollUp"
        Me.btnScrollUp.Size = New System.Drawing.Size(58, 41)
        Me.btnScrollUp.TabIndex = 0
        Me.btnScrollUp.UseVisualStyleBackColor = True
        '
        'imgArrow
        '
        Me.imgArrow.ImageStream = CType(resources.GetObject("imgArrow.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgArrow.TransparentColor = System.Drawing.Color.Transparent
        Me.imgArrow.Images.SetKeyName(0, "Up.png")
        Me.imgArrow.Images.SetKeyName(1, "Down.png")
        '
        'btnScrollDown
        '
        Me.btnScrollDown.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnScrollDown.ImageIndex = 1
        Me.btnScrollDown.ImageList = Me.imgArrow
        Me.btnScrollDown.Location = New System.Drawing.Point(3, 593)
        Me.btnScrollDown.Name = "btnScrollDown"
        Me.btnScrollDown.Size = New System.Drawing.Size(58, 41)
        Me.btnScrollDown.TabIndex = 0
        Me.btnScrollDown.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(103, 3)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(57, 50)
        Me.Button2.TabIndex = 2
        Me.Button2.Text = "5280 FT"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'timerScroll
        '
        Me.timerScroll.Interval = 1
        '
        'pnlScrollingControls
        '
        Me.pnlScrollingControls.BackColor = System.Drawing.SystemColors.Control
        Me.pnlScrollingControls.Controls.Add(Me.pnlControls)
        Me.pnlScrollingControls.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlScrollingControls.Location = New System.Drawing.Point(0, 0)
        Me.pnlScrollingControls.Name = "pnlScrollingControls"
        Me.pnlScrollingControls.Size = New System.Drawing.Size(298, 637)
        Me.pnlScrollingControls.TabIndex = 14
        '
        'pnlControls
        '
        Me.pnlControls.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.pnlControls.BackColor = System.Drawing.SystemColors.Control
        Me.pnlControls.Controls.Add(Me.Panel13)
        Me.pnlControls.Controls.Add(Me.Panel12)
        Me.pnlControls.Controls.Add(Me.Panel11)
        Me.pnlControls.Controls.Add(Me.Panel10)
        Me.pnlControls.Controls.Add(Me.Panel9)
        Me.pnlControls.Controls.Add(Me.Panel8)
        Me.pnlControls.Controls.Add(Me.Panel7)
        Me.pnlControls.Controls.Add(Me.pnlPatching)
        Me.pnlControls.Controls.Add(Me.pnlAlligator)
        Me.pnlControls.Controls.Add(Me.pnlLongitudinal)
        Me.pnlControls.Controls.Add(Me.pnlTransverse)
        Me.pnlControls.Controls.Add(Me.Panel2)
        Me.pnlControls.Location = New System.Drawing.Point(0, 0)
        Me.pnlControls.Name = "pnlControls"
        Me.pnlControls.Size = New System.Drawing.Size(298, 637)
        Me.pnlControls.TabIndex = 14
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.SystemColors.Control
        Me.Panel3.Controls.Add(Me.btnScrollUp)
        Me.Panel3.Controls.Add(Me.btnScrollDown)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel3.Location = New System.Drawing.Point(298, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(64, 637)
        Me.Panel3.TabIndex = 15
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(166, 3)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(57, 50)
        Me.Button1.TabIndex = 14
        Me.Button1.Text = "5280 FT"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button14
        '
        Me.Button14.Location = New System.Drawing.Point(229, 3)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(57, 50)
        Me.Button14.TabIndex = 15
        Me.Button14.Text = "5280 FT"
        Me.Button14.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(34, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(63, 13)
        Me.Label1.TabIndex = 16
        Me.Label1.Text = "Transverse:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(118, 3)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(27, 13)
        Me.Label3.TabIndex = 21
        Me.Label3.Text = "Low"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(179, 3)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(28, 13)
        Me.Label4.TabIndex = 22
        Me.Label4.Text = "Med"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(243, 3)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(29, 13)
        Me.Label5.TabIndex = 23
        Me.Label5.Text = "High"
        '
        'pnlTransverse
        '
        Me.pnlTransverse.Controls.Add(Me.Button2)
        Me.pnlTransverse.Controls.Add(Me.Button1)
        Me.pnlTransverse.Controls.Add(Me.Button14)
        Me.pnlTransverse.Controls.Add(Me.Label1)
        Me.pnlTransverse.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTransverse.Location = New System.Drawing.Point(0, 20)
        Me.pnlTransverse.Name = "pnlTransverse"
        Me.pnlTransverse.Size = New System.Drawing.Size(298, 56)
        Me.pnlTransverse.TabIndex = 64
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(298, 20)
        Me.Panel2.TabIndex = 65
        '
        'pnlLongitudinal
        '
        Me.pnlLongitudinal.Controls.Add(Me.Button3)
        Me.pnlLongitudinal.Controls.Add(Me.Button4)
        Me.pnlLongitudinal.Controls.Add(Me.Button5)
        Me.pnlLongitudinal.Controls.Add(Me.Label2)
        Me.pnlLongitudinal.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlLongitudinal.Location = New System.Drawing.Point(0, 76)
        Me.pnlLongitudinal.Name = "pnlLongitudinal"
        Me.pnlLongitudinal.Size = New System.Drawing.Size(298, 56)
        Me.pnlLongitudinal.TabIndex = 66
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(103, 3)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(57, 50)
        Me.Button3.TabIndex = 2
        Me.Button3.Text = "5280 FT"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(166, 3)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(57, 50)
        Me.Button4.TabIndex = 14
        Me.Button4.Text = "5280 FT"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(229, 3)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(57, 50)
        Me.Button5.TabIndex = 15
        Me.Button5.Text = "5280 FT"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(30, 22)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(67, 13)
        Me.Label2.TabIndex = 16
        Me.Label2.Text = "Longitudinal:"
        '
        'pnlAlligator
        '
        Me.pnlAlligator.Controls.Add(Me.Button6)
        Me.pnlAlligator.Controls.Add(Me.Button7)
        Me.pnlAlligator.Controls.Add(Me.Button8)
        Me.pnlAlligator.Controls.Add(Me.Label6)
        Me.pnlAlligator.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlAlligator.Location = New System.Drawing.Point(0, 132)
        Me.pnlAlligator.Name = "pnlAlligator"
        Me.pnlAlligator.Size = New System.Drawing.Size(298, 56)
        Me.pnlAlligator.TabIndex = 67
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(103, 3)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(57, 50)
        Me.Button6.TabIndex = 2
        Me.Button6.Text = "5280 FT"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(166, 3)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(57, 50)
        Me.Button7.TabIndex = 14
        Me.Button7.Text = "5280 FT"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(229, 3)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(57, 50)
        Me.Button8.TabIndex = 15
        Me.Button8.Text = "5280 FT"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(50, 22)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(47, 13)
        Me.Label6.TabIndex = 16
        Me.Label6.Text = "Alligator:"
        '
        'pnlPatching
        '
        Me.pnlPatching.Controls.Add(Me.Button9)
        Me.pnlPatching.Controls.Add(Me.Button10)
        Me.pnlPatching.Controls.Add(Me.Button11)
        Me.pnlPatching.Controls.Add(Me.Label7)
        Me.pnlPatching.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlPatching.Location = New System.Drawing.Point(0, 188)
        Me.pnlPatching.Name = "pnlPatching"
        Me.pnlPatching.Size = New System.Drawing.Size(298, 56)
        Me.pnlPatching.TabIndex = 68
        '
        'Button9
        '
        Me.Button9.Location = New System.Drawing.Point(103, 3)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(57, 50)
        Me.Button9.TabIndex = 2
        Me.Button9.Text = "5280 FT"
        Me.Button9.UseVisualStyleBackColor = True
        '
        'Button10
        '
        Me.Button10.Location = New System.Drawing.Point(166, 3)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(57, 50)
        Me.Button10.TabIndex = 14
        Me.Button10.Text = "5280 FT"
        Me.Button10.UseVisualStyleBackColor = True
        '
        'Button11
        '
        Me.Button11.Location = New System.Drawing.Point(229, 3)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(57, 50)
        Me.Button11.TabIndex = 15
        Me.Button11.Text = "5280 FT"
        Me.Button11.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(45, 22)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(52, 13)
        Me.Label7.TabIndex = 16
        Me.Label7.Text = "Patching:"
        '
        'Panel7
        '
        Me.Panel7.Controls.Add(Me.Button12)
        Me.Panel7.Controls.Add(Me.Button13)
        Me.Panel7.Controls.Add(Me.Button15)
        Me.Panel7.Controls.Add(Me.Label8)
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel7.Location = New System.Drawing.Point(0, 244)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(298, 56)
        Me.Panel7.TabIndex = 69
        '
        'Button12
        '
        Me.Button12.Location = New System.Drawing.Point(103, 3)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(57, 50)
        Me.Button12.TabIndex = 2
        Me.Button12.Text = "5280 FT"
        Me.Button12.UseVisualStyleBackColor = True
        '
        'Button13
        '
        Me.Button13.Location = New System.Drawing.Point(166, 3)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(57, 50)
        Me.Button13.TabIndex = 14
        Me.Button13.Text = "5280 FT"
        Me.Button13.UseVisualStyleBackColor = True
        '
        'Button15
        '
        Me.Button15.Location = New System.Drawing.Point(229, 3)
        Me.Button15.Name = "Button15"
        Me.Button15.Size = New System.Drawing.Size(57, 50)
        Me.Button15.TabIndex = 15
        Me.Button15.Text = "5280 FT"
        Me.Button15.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(34, 22)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(63, 13)
        Me.Label8.TabIndex = 16
        Me.Label8.Text = "Transverse:"
        '
        'Panel8
        '
        Me.Panel8.Controls.Add(Me.Button16)
        Me.Panel8.Controls.Add(Me.Button17)
        Me.Panel8.Controls.Add(Me.Button18)
        Me.Panel8.Controls.Add(Me.Label9)
        Me.Panel8.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel8.Location = New System.Drawing.Point(0, 300)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(298, 56)
        Me.Panel8.TabIndex = 70
        '
        'Button16
        '
        Me.Button16.Location = New System.Drawing.Point(103, 3)
        Me.Button16.Name = "Button16"
        Me.Button16.Size = New System.Drawing.Size(57, 50)
        Me.Button16.TabIndex = 2
        Me.Button16.Text = "5280 FT"
        Me.Button16.UseVisualStyleBackColor = True
        '
        'Button17
        '
        Me.Button17.Location = New System.Drawing.Point(166, 3)
        Me.Button17.Name = "Button17"
        Me.Button17.Size = New System.Drawing.Size(57, 50)
        Me.Button17.TabIndex = 14
        Me.Button17.Text = "5280 FT"
        Me.Button17.UseVisualStyleBackColor = True
        '
        'Button18
        '
        Me.Button18.Location = New System.Drawing.Point(229, 3)
        Me.Button18.Name = "Button18"
        Me.Button18.Size = New System.Drawing.Size(57, 50)
        Me.Button18.TabIndex = 15
        Me.Button18.Text = "5280 FT"
        Me.Button18.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(34, 22)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(63, 13)
        Me.Label9.TabIndex = 16
        Me.Label9.Text = "Transverse:"
        '
        'Panel9
        '
        Me.Panel9.Controls.Add(Me.Button19)
        Me.Panel9.Controls.Add(Me.Button20)
        Me.Panel9.Controls.Add(Me.Button21)
        Me.Panel9.Controls.Add(Me.Label10)
        Me.Panel9.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel9.Location = New System.Drawing.Point(0, 356)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(298, 56)
        Me.Panel9.TabIndex = 71
        '
        'Button19
        '
        Me.Button19.Location = New System.Drawing.Point(103, 3)
        Me.Button19.Name = "Button19"
        Me.Button19.Size = New System.Drawing.Size(57, 50)
        Me.Button19.TabIndex = 2
        Me.Button19.Text = "5280 FT"
        Me.Button19.UseVisualStyleBackColor = True
        '
        'Button20
        '
        Me.Button20.Location = New System.Drawing.Point(166, 3)
        Me.Button20.Name = "Button20"
        Me.Button20.Size = New System.Drawing.Size(57, 50)
        Me.Button20.TabIndex = 14
        Me.Button20.Text = "5280 FT"
        Me.Button20.UseVisualStyleBackColor = True
        '
        'Button21
        '
        Me.Button21.Location = New System.Drawing.Point(229, 3)
        Me.Button21.Name = "Button21"
        Me.Button21.Size = New System.Drawing.Size(57, 50)
        Me.Button21.TabIndex = 15
        Me.Button21.Text = "5280 FT"
        Me.Button21.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(34, 22)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(63, 13)
        Me.Label10.TabIndex = 16
        Me.Label10.Text = "Transverse:"
        '
        'Panel10
        '
        Me.Panel10.Controls.Add(Me.Button22)
        Me.Panel10.Controls.Add(Me.Button23)
        Me.Panel10.Controls.Add(Me.Button24)
        Me.Panel10.Controls.Add(Me.Label11)
        Me.Panel10.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel10.Location = New System.Drawing.Point(0, 412)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(298, 56)
        Me.Panel10.TabIndex = 72
        '
        'Button22
        '
        Me.Button22.Location = New System.Drawing.Point(103, 3)
        Me.Button22.Name = "Button22"
        Me.Button22.Size = New System.Drawing.Size(57, 50)
        Me.Button22.TabIndex = 2
        Me.Button22.Text = "5280 FT"
        Me.Button22.UseVisualStyleBackColor = True
        '
        'Button23
        '
        Me.Button23.Location = New System.Drawing.Point(166, 3)
        Me.Button23.Name = "Button23"
        Me.Button23.Size = New System.Drawing.Size(57, 50)
        Me.Button23.TabIndex = 14
        Me.Button23.Text = "5280 FT"
        Me.Button23.UseVisualStyleBackColor = True
        '
        'Button24
        '
        Me.Button24.Location = New System.Drawing.Point(229, 3)
        Me.Button24.Name = "Button24"
        Me.Button24.Size = New System.Drawing.Size(57, 50)
        Me.Button24.TabIndex = 15
        Me.Button24.Text = "5280 FT"
        Me.Button24.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(34, 22)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(63, 13)
        Me.Label11.TabIndex = 16
        Me.Label11.Text = "Transverse:"
        '
        'Panel11
        '
        Me.Panel11.Controls.Add(Me.Button25)
        Me.Panel11.Controls.Add(Me.Button26)
        Me.Panel11.Controls.Add(Me.Button27)
        Me.Panel11.Controls.Add(Me.Label12)
        Me.Panel11.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel11.Location = New System.Drawing.Point(0, 468)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(298, 56)
        Me.Panel11.TabIndex = 73
        '
        'Button25
        '
        Me.Button25.Location = New System.Drawing.Point(103, 3)
        Me.Button25.Name = "Button25"
        Me.Button25.Size = New System.Drawing.Size(57, 50)
        Me.Button25.TabIndex = 2
        Me.Button25.Text = "5280 FT"
        Me.Button25.UseVisualStyleBackColor = True
        '
        'Button26
        '
        Me.Button26.Location = New System.Drawing.Point(166, 3)
        Me.Button26.Name = "Button26"
        Me.Button26.Size = New System.Drawing.Size(57, 50)
        Me.Button26.TabIndex = 14
        Me.Button26.Text = "5280 FT"
        Me.Button26.UseVisualStyleBackColor = True
        '
        'Button27
        '
        Me.Button27.Location = New System.Drawing.Point(229, 3)
        Me.Button27.Name = "Button27"
        Me.Button27.Size = New System.Drawing.Size(57, 50)
        Me.Button27.TabIndex = 15
        Me.Button27.Text = "5280 FT"
        Me.Button27.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(34, 22)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(63, 13)
        Me.Label12.TabIndex = 16
        Me.Label12.Text = "Transverse:"
        '
        'Panel12
        '
        Me.Panel12.Controls.Add(Me.Button28)
        Me.Panel12.Controls.Add(Me.Button29)
        Me.Panel12.Controls.Add(Me.Button30)
        Me.Panel12.Controls.Add(Me.Label13)
        Me.Panel12.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel12.Location = New System.Drawing.Point(0, 524)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(298, 56)
        Me.Panel12.TabIndex = 74
        '
        'Button28
        '
        Me.Button28.Location = New System.Drawing.Point(103, 3)
        Me.Button28.Name = "Button28"
        Me.Button28.Size = New System.Drawing.Size(57, 50)
        Me.Button28.TabIndex = 2
        Me.Button28.Text = "5280 FT"
        Me.Button28.UseVisualStyleBackColor = True
        '
        'Button29
        '
        Me.Button29.Location = New System.Drawing.Point(166, 3)
        Me.Button29.Name = "Button29"
        Me.Button29.Size = New System.Drawing.Size(57, 50)
        Me.Button29.TabIndex = 14
        Me.Button29.Text = "5280 FT"
        Me.Button29.UseVisualStyleBackColor = True
        '
        'Button30
        '
        Me.Button30.Location = New System.Drawing.Point(229, 3)
        Me.Button30.Name = "Button30"
        Me.Button30.Size = New System.Drawing.Size(57, 50)
        Me.Button30.TabIndex = 15
        Me.Button30.Text = "5280 FT"
        Me.Button30.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(34, 22)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(63, 13)
        Me.Label13.TabIndex = 16
        Me.Label13.Text = "Transverse:"
        '
        'Panel13
        '
        Me.Panel13.Controls.Add(Me.Button31)
        Me.Panel13.Controls.Add(Me.Button32)
        Me.Panel13.Controls.Add(Me.Button33)
        Me.Panel13.Controls.Add(Me.Label14)
        Me.Panel13.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel13.Location = New System.Drawing.Point(0, 580)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(298, 56)
        Me.Panel13.TabIndex = 75
        '
        'Button31
        '
        Me.Button31.Location = New System.Drawing.Point(103, 3)
        Me.Button31.Name = "Button31"
        Me.Button31.Size = New System.Drawing.Size(57, 50)
        Me.Button31.TabIndex = 2
        Me.Button31.Text = "5280 FT"
        Me.Button31.UseVisualStyleBackColor = True
        '
        'Button32
        '
        Me.Button32.Location = New System.Drawing.Point(166, 3)
        Me.Button32.Name = "Button32"
        Me.Button32.Size = New System.Drawing.Size(57, 50)
        Me.Button32.TabIndex = 14
        Me.Button32.Text = "5280 FT"
        Me.Button32.UseVisualStyleBackColor = True
        '
        'Button33
        '
        Me.Button33.Location = New System.Drawing.Point(229, 3)
        Me.Button33.Name = "Button33"
        Me.Button33.Size = New System.Drawing.Size(57, 50)
        Me.Button33.TabIndex = 15
        Me.Button33.Text = "5280 FT"
        Me.Button33.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(34, 22)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(63, 13)
        Me.Label14.TabIndex = 16
        Me.Label14.Text = "Transverse:"
        '
        'FlexibleRaters
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.pnlScrollingControls)
        Me.Controls.Add(Me.Panel3)
        Me.MinimumSize = New System.Drawing.Size(0, 86)
        Me.Name = "FlexibleRaters"
        Me.Size = New System.Drawing.Size(362, 637)
        Me.pnlScrollingControls.ResumeLayout(False)
        Me.pnlControls.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.pnlTransverse.ResumeLayout(False)
        Me.pnlTransverse.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.pnlLongitudinal.ResumeLayout(False)
        Me.pnlLongitudinal.PerformLayout()
        Me.pnlAlligator.ResumeLayout(False)
        Me.pnlAlligator.PerformLayout()
        Me.pnlPatching.ResumeLayout(False)
        Me.pnlPatching.PerformLayout()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.Panel9.ResumeLayout(False)
        Me.Panel9.PerformLayout()
        Me.Panel10.ResumeLayout(False)
        Me.Panel10.PerformLayout()
        Me.Panel11.ResumeLayout(False)
        Me.Panel11.PerformLayout()
        Me.Panel12.ResumeLayout(False)
        Me.Panel12.PerformLayout()
        Me.Panel13.ResumeLayout(False)
        Me.Panel13.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnScrollUp As System.Windows.Forms.Button
    Friend WithEvents imgArrow As System.Windows.Forms.ImageList
    Friend WithEvents btnScrollDown As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents timerScroll As System.Windows.Forms.Timer
    Friend WithEvents pnlScrollingControls As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents pnlControls As System.Windows.Forms.Panel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Button14 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Panel13 As System.Windows.Forms.Panel
    Friend WithEvents Button31 As System.Windows.Forms.Button
    Friend WithEvents Button32 As System.Windows.Forms.Button
    Friend WithEvents Button33 As System.Windows.Forms.Button
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Panel12 As System.Windows.Forms.Panel
    Friend WithEvents Button28 As System.Windows.Forms.Button
    Friend WithEvents Button29 As System.Windows.Forms.Button
    Friend WithEvents Button30 As System.Windows.Forms.Button
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Panel11 As System.Windows.Forms.Panel
    Friend WithEvents Button25 As System.Windows.Forms.Button
    Friend WithEvents Button26 As System.Windows.Forms.Button
    Friend WithEvents Button27 As System.Windows.Forms.Button
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Panel10 As System.Windows.Forms.Panel
    Friend WithEvents Button22 As System.Windows.Forms.Button
    Friend WithEvents Button23 As System.Windows.Forms.Button
    Friend WithEvents Button24 As System.Windows.Forms.Button
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents Button19 As System.Windows.Forms.Button
    Friend WithEvents Button20 As System.Windows.Forms.Button
    Friend WithEvents Button21 As System.Windows.Forms.Button
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents Button16 As System.Windows.Forms.Button
    Friend WithEvents Button17 As System.Windows.Forms.Button
    Friend WithEvents Button18 As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents Button12 As System.Windows.Forms.Button
    Friend WithEvents Button13 As System.Windows.Forms.Button
    Friend WithEvents Button15 As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents pnlPatching As System.Windows.Forms.Panel
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents pnlAlligator As System.Windows.Forms.Panel
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents pnlLongitudinal As System.Windows.Forms.Panel
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents pnlTransverse As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel

End Class
