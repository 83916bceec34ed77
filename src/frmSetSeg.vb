''' <summary>
''' Lets the rater set the next segment of a road being rated on a parent rating form (flexible or
''' rigid), and optionally switch that road to the other pavement type. On load it fills the lane
''' list from the application's lane types and preselects the pavement type that matches the parent.
''' On OK, Ascending or Descending validates the entries, depending on whether the road runs
''' reversed; both flag bad controls in yellow with a tooltip. If the pavement type is unchanged,
''' the parent's RoadInfo and labels are updated in place. Otherwise a new RoadInfo is built and
''' opened in a new rating tab of the other type, and the old form is closed.
''' </summary>
Public Class frmSetSeg
    Private myparent As frmRate
    Private props As clsApplicationProperties
    Private tip As ToolTip
    ''' <summary>
    ''' When True, the parent's WriteToDB runs before the new segment values are applied.
    ''' </summary>
    Private _doSave As Boolean = False
    Sub New(ByVal frm As frmRate, ByVal doSave As Boolean)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _doSave = doSave
        myparent = frm
    End Sub
    Private Sub frmSetSeg_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            tip = New ToolTip
            ' Preselects the radio button matching the parent's type, so btnOk_Click can tell
            ' whether the user asked for a pavement change.
            If myparent.GetType Is GetType(frmFlex) Then
                radFlex.Checked = True
            ElseIf myparent.GetType Is GetType(frmRigid) Then
                radRigid.Checked = True
            End If
            props = myparent.RoadInfo.Data.ApplicationProperties
            For i As Integer = 0 To props.LaneTypes.Rows.Count - 1
                cboLane.Items.Add((props.LaneTypes.Rows(i).Item("lanecode") & " - ") & props.LaneTypes.Rows(i).Item("description"))
            Next
            cboLane.DropDownWidth = 200
            ' Only takes effect if Lanes equals one of the "code - description" strings built
            ' above; otherwise SelectedIndex stays -1 and validation asks for a lane.
            cboLane.SelectedItem = myparent.RoadInfo.Lanes
            txtLen.Text = props.SegmentLength
            Text = ("Set Next Segment for Road:" & myparent.lblNum.Text)
            ' The DMI controls are usable only when the road is set to use DMI.
            grpDMI.Enabled = myparent.RoadInfo.UseDMI
        Catch ex As OleDb.OleDbException
            MessageBox.Show(ex.Message, "Database Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancel.Click
        Close()
    End Sub

    ''' <summary>
    ''' The yellow BackColor is used again by Ascending and Descending as a flag, so an invalid
    ''' control must always go through this method.
    ''' </summary>
    Private Sub SetControlValid(ByVal ctl As Control, ByVal Valid As Boolean, Optional ByVal Message As String = "")
        If Valid Then
            ctl.BackColor = SystemColors.Window
        Else
            ctl.BackColor = Color.Yellow
        End If
        tip.SetToolTip(ctl, Message)
    End Sub

    ''' <summary>
    ''' Returns True when any entry is invalid, so callers proceed on Not. This check is for a road
    ''' whose measure increases from RoadBMP toward RoadEMP.
    ''' </summary>
    Private Function Ascending(ByVal form As frmRate) As Boolean
        Dim Invalid As Boolean = False

        ' Clears tooltips from a previous OK press so only this run's messages remain.
        tip.RemoveAll()
        If IsNumeric(txtSegBMP.Text) AndAlso CDec(txtSegBMP.Text) >= 0 AndAlso CDec(txtSegBMP.Text) < form.RoadInfo.RoadEMP AndAlso CDec(txtSegBMP.Text) >= form.RoadInfo.RoadBMP Then
            SetControlValid(txtSegBMP, True)
        Else
            SetControlValid(txtSegBMP, False, "Invalid Segment BMP")
            Invalid = True
        End If

        If IsNumeric(txtLen.Text) AndAlso CDec(txtLen.Text) > 0 Then
            SetControlValid(txtLen, True)
        Else
            SetControlValid(txtLen, False, "Invalid Segment Length")
            Invalid = True
        End If

        If cboLane.SelectedIndex <> -1 Then
            SetControlValid(cboLane, True)
        Else
            SetControlValid(cboLane, False, "Select a Lane Code from the list")
            Invalid = True
        End If


        ' These colour checks stand in for "both numbers parsed", so CDec below cannot fail on
        ' text already rejected above. Example: road 0 to 5, BMP 4.5, length 1 gives 5.5 > 5, so
        ' both fields are flagged.
        If txtSegBMP.BackColor.Name = SystemColors.Window.Name Then
            If txtLen.BackColor.Name = SystemColors.Window.Name Then
                If CDec(txtSegBMP.Text) + CDec(txtLen.Text) > form.RoadInfo.RoadEMP Then
                    SetControlValid(txtSegBMP, False, "Segment BMP and Segment Length cannot be greater than the Road EMP")
                    SetControlValid(txtLen, False, "Segment BMP and Segment Length cannot be greater than the Road EMP")
                    Invalid = True
                End If
            End If
        End If
        Return Invalid
    End Function
    ''' <summary>
    ''' Mirror of Ascending for a reversed road, where the segment runs from its BMP down toward
    ''' RoadEMP, so the BMP must lie above RoadEMP and at most RoadBMP.
    ''' </summary>
    Private Function Descending(ByVal form As frmRate) As Boolean
        Dim Invalid As Boolean = False ' stores whether there are any invalid entries on the form
        tip.RemoveAll()
        If IsNumeric(txtSegBMP.Text) AndAlso CDec(txtSegBMP.Text) >= 0 AndAlso CDec(txtSegBMP.Text) > form.RoadInfo.RoadEMP AndAlso CDec(txtSegBMP.Text) <= form.RoadInfo.RoadBMP Then
            SetControlValid(txtSegBMP, True)
        Else
            SetControlValid(txtSegBMP, False, "Invalid Segment BMP")
            Invalid = True
        End If

        If IsNumeric(txtLen.Text) AndAlso CDec(txtLen.Text) > 0 Then
            SetControlValid(txtLen, True)
        Else
            SetControlValid(txtLen, False, "Invalid Segment Length")
            Invalid = True
        End If

        If cboLane.SelectedIndex <> -1 Then
            SetControlValid(cboLane, True)
        Else
            SetControlValid(cboLane, False, "Select a Lane Code from the list")
            Invalid = True
        End If
        ' Example: road 5 down to 0, BMP 0.5, length 1 gives -0.5 < 0, so both fields are flagged.
        If txtSegBMP.BackColor.Name = SystemColors.Window.Name Then
            If txtLen.BackColor.Name = SystemColors.Window.Name Then
                If CDec(txtSegBMP.Text) - CDec(txtLen.Text) < form.RoadInfo.RoadEMP Then
                    SetControlValid(txtSegBMP, False, "Segment BMP and Segment Length cannot be greater than the Road EMP")
                    SetControlValid(txtLen, False, "Segment BMP and Segment Length cannot be greater than the Road EMP")
                    Invalid = True
                End If
            End If
        End If
        Return Invalid
    End Function
    Private Sub btnOk_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOk.Click
        ' VB's And binds tighter than Or, so this is true when the checked radio button matches
        ' the parent's actual type, meaning the pavement type is unchanged.
        If radFlex.Checked And myparent.GetType Is GetType(frmFlex) Or radRigid.Checked And myparent.GetType Is GetType(frmRigid) Then
            With myparent
                If Not .RoadInfo.IsReversed Then
                    If Not Ascending(myparent) Then
                        ' Saving runs before AdjustSegment, so any write sees RoadInfo before this
                        ' dialog's values are applied.
                        If _doSave Then
                            .WriteToDB()
                        End If
                        .RoadInfo.AdjustSegment(txtSegBMP.Text, txtLen.Text, cboLane.SelectedItem)
                        ' Shows three decimals, e.g. 2.5 becomes "2.500".
                        .lblSegBMP.Text = Format(CDec(txtSegBMP.Text), "#0.000")
                        .lblSegEMP.Text = Format(CDec(txtSegBMP.Text) + CDec(txtLen.Text), "#0.000")
                        .lblDir.Text = .RoadInfo.Lanes
                        ' Reads the values just stored by AdjustSegment. When the segment ends
                        ' exactly at RoadEMP, it is the last one, so Auto is hidden and the set
                        ' button offers to quit.
                        If .RoadInfo.SegBMP + .RoadInfo.SegLength = .RoadInfo.RoadEMP Then                                          ' change view of Auto button and set button if final segment of road
                            .btnAuto.Visible = False
                            .btnSet.Text = "SAVE / QUIT"
                        Else
                            .btnAuto.Visible = True
                            .btnSet.Text = "SAVE / SET NEXT"
                        End If
                        ' The parent's distance is reset to the new BMP only when that option is
                        ' chosen.
                        If radNew.Checked Then
                            .SetDistance(CDec(txtSegBMP.Text))
                        End If
                        ' Setting OK before Close tells the code that opened this dialog that the
                        ' segment was applied.
                        Me.DialogResult = DialogResult.OK
                        Close()
                    End If
                Else
                    If Not Descending(myparent) Then
                        If _doSave Then
                            .WriteToDB()
                        End If
                        .RoadInfo.AdjustSegment(txtSegBMP.Text, txtLen.Text, cboLane.SelectedItem)
                        .lblSegBMP.Text = Format(CDec(txtSegBMP.Text), "#0.000")
                        ' On a reversed road the segment ends below its BMP, so the EMP label is
                        ' BMP minus length.
                        .lblSegEMP.Text = Format(CDec(txtSegBMP.Text) - CDec(txtLen.Text), "#0.000")
                        .lblDir.Text = .RoadInfo.Lanes
                        ' The last segment on a reversed road is the one whose BMP minus length
                        ' reaches RoadEMP exactly.
                        If .RoadInfo.SegBMP - .RoadInfo.SegLength = .RoadInfo.RoadEMP Then                                          ' change view of Auto button and set button if final segment of road
                            .btnAuto.Visible = False
                            .btnSet.Text = "SAVE / QUIT"
                        Else
                            .btnAuto.Visible = True
                            .btnSet.Text = "SAVE / SET NEXT"
                        End If
                        If radNew.Checked Then
                            .SetDistance(CDec(txtSegBMP.Text))
                        End If
                        Me.DialogResult = DialogResult.OK
                        Close()
                    End If
                End If

            End With
        Else
            ' Reached when the chosen pavement type differs from the parent's type, so the user
            ' must confirm the switch.
            If MessageBox.Show("Are you sure you want to change pavement types?", "Info", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                With myparent
                    If radFlex.Checked Then

                        ' Validation follows the road's direction, as in the branches above.
                        If Not If(myparent.RoadInfo.IsReversed, Descending(myparent), Ascending(myparent)) Then
                            If _doSave Then
                                myparent.WriteToDB()
                            End If
                            ' Flexible was chosen on a mismatched parent, so the parent is cast as
                            ' frmRigid. Road identity, rater, direction and DMI settings are
                            ' copied, while segment BMP, length and lane come from this dialog.
                            Dim ri As New clsRoadInfo(CType(myparent, frmRigid).RoadInfo.RoadNumber, CType(myparent, frmRigid).RoadInfo.RoadName, _
                                     CType(myparent, frmRigid).RoadInfo.RoadBMP, CType(myparent, frmRigid).RoadInfo.RoadEMP, _
                                     CType(txtSegBMP.Text, Decimal), CType(txtLen.Text, Decimal), CType(cboLane.SelectedItem, String), CType(myparent, frmRigid).RoadInfo.Rater, props, CType(myparent, frmRigid).RoadInfo.IsReversed, False, myparent.RoadInfo.UseDMI, myparent.RoadInfo.SerialPort, myparent.RoadInfo.CalibrationRatio)
                            ' The replacement rating form is added as a tab of the frmMain that
                            ' hosts the current parent.
                            Dim mainForm As frmMain = CType(myparent.ParentForm, frmMain)
                            ' Closed once this dialog is gone: Mono ignores Close on a form that a
                            ' modal dialog has disabled.
                            myparent.BeginInvoke(New MethodInvoker(AddressOf myparent.Close))
                            ' The old form's close is already queued, so the new flexible form
                            ' takes over the road with the copied RoadInfo.
                            mainForm.AddRatingTab(New frmFlex(ri))
                            Me.DialogResult = System.Windows.Forms.DialogResult.OK
                            Close()
                        End If
                    Else
                        ' Rigid was chosen on a mismatched parent. This mirrors the flexible
                        ' branch, with the parent cast as frmFlex, True passed in place of False,
                        ' and a frmRigid opened.
                        If Not If(myparent.RoadInfo.IsReversed, Descending(myparent), Ascending(myparent)) Then
                            If _doSave Then
                                myparent.WriteToDB()
                            End If
                            Dim ri As New clsRoadInfo(CType(myparent, frmFlex).RoadInfo.RoadNumber, CType(myparent, frmFlex).RoadInfo.RoadName, _
                                     CType(myparent, frmFlex).RoadInfo.RoadBMP, CType(myparent, frmFlex).RoadInfo.RoadEMP, _
                                     CType(txtSegBMP.Text, Decimal), CType(txtLen.Text, Decimal), CType(cboLane.SelectedItem, String), CType(myparent, frmFlex).RoadInfo.Rater, props, CType(myparent, frmFlex).RoadInfo.IsReversed, True, myparent.RoadInfo.UseDMI, myparent.RoadInfo.SerialPort, myparent.RoadInfo.CalibrationRatio)
                            Dim mainForm As frmMain = CType(myparent.ParentForm, frmMain)
                            ' Queued for the same reason as in the flexible branch above.
                            myparent.BeginInvoke(New MethodInvoker(AddressOf myparent.Close))
                            mainForm.AddRatingTab(New frmRigid(ri))
                            Me.DialogResult = System.Windows.Forms.DialogResult.OK
                            Close()
                        End If

                    End If

                End With
            End If
        End If
    End Sub

End Class
