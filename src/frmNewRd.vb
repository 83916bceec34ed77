' Collects and checks the details of a road segment to rate, then builds a clsRoadInfo for the
' caller through the RoadInfo property. The Load handler fills the lane, segment length and serial
' port lists from the shared clsApplicationProperties, and btnFind can prefill road fields from a
' lookup dialog. On OK, Ascending or Descending validates every input, depending on whether
' mileposts run reversed. Bad controls are painted yellow and given a tooltip. Later cross-field
' checks read those colours to decide which values are safe to convert. Only after a successful
' start are the chosen settings written back through SaveProperties.
Imports System.Data.OleDb
Public Class frmNewRd
    Private _parent As frmRate
    Private blnloaded As Boolean = False
    Private _roads As DataTable
    ''' <summary>
    ''' Shared settings object supplied by the constructor; Load reads defaults from it and btnOk
    ''' saves back to it.
    ''' </summary>
    Private props As clsApplicationProperties
    ''' <summary>
    ''' Stays Nothing until OK succeeds, so callers should read RoadInfo only after a DialogResult
    ''' of OK.
    ''' </summary>
    Private _roadInfo As clsRoadInfo
    Private _selectedRoadNumber As Integer
    Private _selectedRoadName As String
    Private _dtRoadNumbers As New DataTable
    Private _dtRoadNames As New DataTable
    Private tip As ToolTip
    Private Property Roads() As DataTable
        Get
            Return _roads
        End Get
        Set(ByVal value As DataTable)
            _roads = value
        End Set
    End Property
    ''' <summary>
    ''' Returns the road built in btnOk_Click, or Nothing if the dialog was cancelled or never
    ''' completed.
    ''' </summary>
    Public ReadOnly Property RoadInfo() As clsRoadInfo
        Get
            Return _roadInfo
        End Get
    End Property
    ''' <summary>
    ''' props is assigned before InitializeComponent, and the Load handler that reads it runs later.
    ''' </summary>
    Public Sub New(ByVal ApplicationProperties As clsApplicationProperties)
        ' This call is required by the Windows Form Designer.
        props = ApplicationProperties
        InitializeComponent()
    End Sub
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub
    ''' <summary>
    ''' If validation fails, DialogResult is left untouched, so the dialog stays open with the
    ''' yellow highlights showing what to correct.
    ''' </summary>
    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        Dim invalid As Boolean = False
        ' Each validator returns True when any field is invalid, so False means every check
        ' passed.
        If chkReverse.Checked = True Then invalid = Descending() Else invalid = Ascending()
        If invalid = False Then
            ' When a DMI is used, the road is created only if the DMI_Initialize dialog returns
            ' OK; its CalibrationRatio goes into the road, and cancelling it leaves this form
            ' open.
            If chkDMI.Checked Then
                ' Conversions here rely on the validator having already checked the segment BMP
                ' and serial port.
                Dim dmiInit As New DMI_Initialize(cboSerial.Text, CDec(txtSegBMP.Text))
                If dmiInit.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    _roadInfo = New clsRoadInfo(CInt(txtRoadNumber.Text), _
                                                txtRoadName.Text, _
                                                CDec(txtRdBMP.Text), _
                                                CDec(txtRdEMP.Text), _
                                                CDec(txtSegBMP.Text), _
                                                CDec(cboLen.Text), _
                                                CStr(cboLane.SelectedItem), _
                                                txtRater.Text, _
                                                props, _
                                                chkReverse.Checked, _
                                                radRigid.Checked, _
                                                chkDMI.Checked, _
                                                cboSerial.Text, _
                                                dmiInit.CalibrationRatio)
                    Me.DialogResult = DialogResult.OK
                End If
                dmiInit.Dispose()
            Else
                ' Without a DMI, the DMI flag, serial port and calibration ratio are passed as
                ' False, an empty string and zero.
                _roadInfo = New clsRoadInfo(CInt(txtRoadNumber.Text), _
                                            txtRoadName.Text, _
                                            CDec(txtRdBMP.Text), _
                                            CDec(txtRdEMP.Text), _
                                            CDec(txtSegBMP.Text), _
                                            CDec(cboLen.Text), _
                                            CStr(cboLane.SelectedItem), _
                                            txtRater.Text, _
                                            props, _
                                            chkReverse.Checked, _
                                            radRigid.Checked, _
                                            False, "", 0D)
                Me.DialogResult = DialogResult.OK
            End If
        End If
        ' The load above reads rater, segment length, lane, DMI and serial port from the
        ' properties, so a road that is started stores them; the other properties go back as loaded.
        If Me.DialogResult = DialogResult.OK Then props.SaveProperties(txtRater.Text, cboLen.Text, cboLane.SelectedIndex, props.DistressLength, props.NumberOfCracks, props.AutoFillFlag, props.CoreDistressOnlyFlag, props.AdminUnitLicenseID, chkDMI.Checked, cboSerial.Text, props.UseVoice, _
                                       props.T1key, props.T2key, props.T3key, props.L1key, props.L2key, props.L3key, props.A1key, props.A2key, props.A3key, props.P1key, props.P2key, props.P3key)
    End Sub
    ''' <summary>
    ''' Validates the inputs for reversed mileposts, where the road BMP is numerically above the
    ''' road EMP. The segment starts at its BMP and runs downward by the chosen length. Every check
    ''' runs even after a failure, so all bad fields are highlighted in one pass.
    ''' </summary>
    Private Function Descending() As Boolean
        Dim invalid As Boolean = False
        ' Clears tooltips left over from an earlier OK click before the checks set them again.
        If Not tip Is Nothing Then tip.RemoveAll()
        ' Five digits pass this check, e.g. "00123", which is the form btnFind writes.
        If Not txtRoadNumber.Text Like "#####" Then
            invalid = True
            SetControlValid(txtRoadNumber, False, "Road number must be a five digit integer.")
        Else
            SetControlValid(txtRoadNumber, True)
        End If
        If Not (IsNumeric(txtRdBMP.Text) AndAlso CDec(txtRdBMP.Text) >= 0) Then
            invalid = True
            SetControlValid(txtRdBMP, False, "Road BMP must be a non negative decimal number.")
        Else
            SetControlValid(txtRdBMP, True)
        End If
        If Not (IsNumeric(txtRdEMP.Text) AndAlso CDec(txtRdEMP.Text) >= 0) Then
            invalid = True
            SetControlValid(txtRdEMP, False, "Road EMP must be a non negative decimal number.")
        Else
            SetControlValid(txtRdEMP, True)
        End If
        ' A Window back colour means the BMP and EMP checks passed, so both texts are known to be
        ' numeric before CDec runs. An order failure paints both yellow, which also skips the
        ' later length check.
        If txtRdEMP.BackColor.Name = SystemColors.Window.Name And _
           txtRdBMP.BackColor.Name = SystemColors.Window.Name AndAlso _
           CDec(txtRdBMP.Text) <= CDec(txtRdEMP.Text) Then
            invalid = True
            SetControlValid(txtRdBMP, False, "Road BMP must be greater than road EMP when mileposts are reversed.")
            SetControlValid(txtRdEMP, False, "Road EMP must be less than road BMP when mileposts are reversed.")
        End If
        ' When reversed, the segment BMP must lie above the road EMP and at or below the road BMP,
        ' so it is flagged too while either road milepost is not a number.
        If Not (IsNumeric(txtSegBMP.Text) AndAlso IsNumeric(txtRdBMP.Text) AndAlso IsNumeric(txtRdEMP.Text) AndAlso _
            CDec(txtSegBMP.Text) >= 0 AndAlso _
            CDec(txtSegBMP.Text) <= CDec(txtRdBMP.Text) AndAlso _
            CDec(txtSegBMP.Text) > CDec(txtRdEMP.Text)) Then
            invalid = True
            SetControlValid(txtSegBMP, False, "Segment BMP must be a non negative decimal number" & vbCrLf & " less than or equal to the roads BMP.")
        Else
            SetControlValid(txtSegBMP, True)
        End If
        ' Only checks that the length is numeric; whether it fits the road is checked below, once
        ' the other fields are known to be good.
        If Not IsNumeric(cboLen.Text) Then
            invalid = True
            SetControlValid(cboLen, False, "Length must be a numeric decimal value.")
        Else
            SetControlValid(cboLen, True)
        End If
        ' Example: road BMP 3.000, EMP 1.000, segment BMP 1.500 and length 0.700 give 1.5 minus
        ' 0.7 = 0.8, which is below EMP 1.0, so the length is flagged. This overrides the Window
        ' colour set just above.
        If txtSegBMP.BackColor.Name = SystemColors.Window.Name Then
            If txtRdEMP.BackColor.Name = SystemColors.Window.Name Then
                If cboLen.BackColor.Name = SystemColors.Window.Name Then
                    If CDec(txtSegBMP.Text) - CDec(cboLen.Text) < CDec(txtRdEMP.Text) Then
                        invalid = True
                        SetControlValid(cboLen, False, "Length must be a numeric decimal value less than or equal to the length of the segment being rated.")
                    End If
                End If
            End If
        End If
        ' An index of -1 means no lane is selected, for example when Load found no lane types.
        If cboLane.SelectedIndex = -1 Then
            invalid = True
            SetControlValid(cboLane, False, "A lane code must be selected from the list box.")
        Else
            SetControlValid(cboLane, True)
        End If
        ' A serial port is required only while the DMI box is ticked; otherwise the combo box is
        ' always marked valid.
        If chkDMI.Checked = True AndAlso cboSerial.Text = "" Then
            invalid = True
            SetControlValid(cboSerial, False, "A serial port must be identified if using a DMI.")
        Else
            SetControlValid(cboSerial, True)
        End If
        Return invalid
    End Function
    ''' <summary>
    ''' Mirrors Descending for normal mileposts, where the road BMP must be below the road EMP. The
    ''' segment runs upward from its BMP.
    ''' </summary>
    Private Function Ascending() As Boolean
        Dim invalid As Boolean = False
        If Not tip Is Nothing Then tip.RemoveAll()
        If Not txtRoadNumber.Text Like "#####" Then
            invalid = True
            SetControlValid(txtRoadNumber, False, "Road number must be a five digit integer.")
        Else
            SetControlValid(txtRoadNumber, True)
        End If
        If Not (IsNumeric(txtRdBMP.Text) AndAlso CDec(txtRdBMP.Text) >= 0) Then
            invalid = True
            SetControlValid(txtRdBMP, False, "Road BMP must be a non negative decimal number.")
        Else
            SetControlValid(txtRdBMP, True)
        End If
        If Not (IsNumeric(txtRdEMP.Text) AndAlso CDec(txtRdEMP.Text) >= 0) Then
            invalid = True
            SetControlValid(txtRdEMP, False, "Road EMP must be a non negative decimal number.")
        Else
            SetControlValid(txtRdEMP, True)
        End If
        ' The nested colour checks make sure both mileposts passed the numeric checks before they
        ' are compared.
        If txtRdEMP.BackColor.Name = SystemColors.Window.Name Then
            If txtRdBMP.BackColor.Name = SystemColors.Window.Name Then
                If CDec(txtRdBMP.Text) >= CDec(txtRdEMP.Text) Then
                    invalid = True
                    SetControlValid(txtRdBMP, False, "Road BMP must be less than road EMP when mileposts are not reversed.")
                    SetControlValid(txtRdEMP, False, "Road EMP must be greater than road BMP when mileposts are not reversed.")
                End If
            End If
        End If
        ' When not reversed, the segment BMP must lie at or above the road BMP and strictly below
        ' the road EMP, so it is flagged too while either road milepost is not a number.
        If Not (IsNumeric(txtSegBMP.Text) AndAlso IsNumeric(txtRdBMP.Text) AndAlso IsNumeric(txtRdEMP.Text) AndAlso _
                CDec(txtSegBMP.Text) >= 0 AndAlso _
                CDec(txtSegBMP.Text) >= CDec(txtRdBMP.Text) AndAlso _
                CDec(txtSegBMP.Text) < CDec(txtRdEMP.Text)) Then
            invalid = True
            SetControlValid(txtSegBMP, False, "Segment BMP must be a non negative decimal number" & vbCrLf & "greater than or equal to the roads BMP.")
        Else
            SetControlValid(txtSegBMP, True)
        End If
        If Not IsNumeric(cboLen.Text) Then
            invalid = True
            SetControlValid(cboLen, False, "Length must be a numeric decimal value.")
        Else
            SetControlValid(cboLen, True)
        End If
        ' Example: road BMP 1.000, EMP 3.000, segment BMP 2.500 and length 0.700 give 3.2, which
        ' is past EMP 3.0, so the length is flagged.
        If txtSegBMP.BackColor.Name = SystemColors.Window.Name And _
            txtRdEMP.BackColor.Name = SystemColors.Window.Name And _
            cboLen.BackColor.Name = SystemColors.Window.Name Then
            If CDec(txtSegBMP.Text) + CDec(cboLen.Text) > CDec(txtRdEMP.Text) Then
                invalid = True
                SetControlValid(cboLen, False, "Length must be a numeric decimal value less than or equal to the length of the segment being rated.")
            End If
        End If
        If cboLane.SelectedIndex = -1 Then
            invalid = True
            SetControlValid(cboLane, False, "A lane code must be selected from the list box.")
        Else
            SetControlValid(cboLane, True)
        End If
        If chkDMI.Checked = True AndAlso cboSerial.Text = "" Then
            invalid = True
            SetControlValid(cboSerial, False, "A serial port must be identified if using a DMI.")
        Else
            SetControlValid(cboSerial, True)
        End If
        Return invalid
    End Function
    ''' <summary>
    ''' Each validator depends on this colour convention. Window means valid and yellow means
    ''' invalid, and later checks compare colour names to see whether a control's text already
    ''' passed.
    ''' </summary>
    Private Sub SetControlValid(ByVal ctrl As Control, ByVal valid As Boolean, Optional ByVal message As String = "")
        ' The tooltip is created on first use, so the RemoveAll calls in the validators have
        ' nothing to clear before the first validation.
        If tip Is Nothing Then tip = New ToolTip()
        If valid = True Then
            ctrl.BackColor = SystemColors.Window
        Else
            ctrl.BackColor = Color.Yellow
        End If
        ' Valid controls get the default empty message, which replaces any earlier error tip.
        tip.SetToolTip(ctrl, message)
    End Sub
    ''' <summary>
    ''' Fills the controls from the saved properties. blnloaded is set True only if the whole
    ''' sequence finishes without an exception. A database error and any other error are each
    ''' reported in a message box, and the form still opens.
    ''' </summary>
    Private Sub frmNewRd_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        radFlex.Checked = True
        Try
            txtRater.Text = props.Rater
            Dim maxWidth As Single = 0
            ' The Graphics object measures each "code - description" item so the drop-down list is
            ' widened to fit the longest one.
            Dim g As Graphics = cboLane.CreateGraphics()
            For i As Integer = 0 To props.LaneTypes.Rows.Count - 1
                cboLane.Items.Add(props.LaneTypes.Rows(i)("lanecode") & " - " & props.LaneTypes.Rows(i)("description"))
                If g.MeasureString(CStr(props.LaneTypes.Rows(i)("lanecode") & " - " & props.LaneTypes.Rows(i)("description")), cboLane.Font).Width > maxWidth Then
                    maxWidth = g.MeasureString(CStr(props.LaneTypes.Rows(i)("lanecode") & " - " & props.LaneTypes.Rows(i)("description")), cboLane.Font).Width
                End If
            Next
            g.Dispose()
            cboLane.DropDownWidth = CInt(maxWidth)
            ' A saved index of -1 means no lane was remembered, so the first lane is chosen when
            ' the list is not empty.
            If props.LanesRatedIndex = -1 Then
                If cboLane.Items.Count > 0 Then cboLane.SelectedIndex = 0
            Else
                cboLane.SelectedIndex = props.LanesRatedIndex
            End If
            'set segment length in drop down list
            For i As Integer = 0 To props.SegmentLengthsArraySize
                cboLen.Items.Add(Format(props(i), "#0.000"))
            Next
            ' Clearing the selection lets the text below be any length, whether or not it is in
            ' the list.
            cboLen.SelectedIndex = -1
            ' Caps the default length at the road length when both mileposts are filled. Example:
            ' BMP 1.000, EMP 1.250 and a saved length of 0.5 give 0.25.
            If txtRdBMP.Text.Length > 0 AndAlso _
                txtRdEMP.Text.Length > 0 AndAlso _
                CDec(txtRdEMP.Text) - CDec(txtRdBMP.Text) < CDbl(props.SegmentLength) Then
                cboLen.Text = (CDec(txtRdEMP.Text) - CDec(txtRdBMP.Text)).ToString()
            Else
                cboLen.Text = props.SegmentLength
            End If
            If props.RoadsExist = False Then
                btnFind.Visible = False
            End If
            ' populate the list of available COM ports.
            CommManager.SetPortNameValues(cboSerial)
            ' select the serial port that was used last
            ' also set "use nightstar dmi" to the setting last used
            chkDMI.Checked = props.UseDMI
            cboSerial.Text = props.SerialPort
            blnloaded = True
        Catch ex As OleDbException
            MessageBox.Show(ex.Message, "Database Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Fills the road fields from the find dialog. The number is padded to five digits so it passes
    ''' the "#####" check.
    ''' </summary>
    Private Sub btnFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFind.Click
        Dim findRoad As New frmFindRoad
        If findRoad.ShowDialog() = Windows.Forms.DialogResult.OK Then
            txtRoadNumber.Text = Format(findRoad.RoadNumber, "00000")
            txtRoadName.Text = findRoad.RoadName
            txtRdBMP.Focus()
            ' With auto fill on, the segment starts at the road BMP, and focus moves to the
            ' segment BMP with its text selected for editing.
            If props.AutoFillFlag Then
                txtRdBMP.Text = Format(findRoad.BMP, "#0.000")
                txtRdEMP.Text = Format(findRoad.EMP, "#0.000")
                txtSegBMP.Text = Format(findRoad.BMP, "#0.000")
                If IsNumeric(props.SegmentLength) Then
                    ' As in Load, a saved length longer than the road is replaced by the road
                    ' length. Example: BMP 2.000, EMP 2.300 and a saved length of 0.5 give 0.3.
                    If CDec(props.SegmentLength) > (findRoad.EMP - findRoad.BMP) Then
                        cboLen.SelectedIndex = -1
                        cboLen.Text = (findRoad.EMP - findRoad.BMP).ToString()
                    End If
                End If
                txtSegBMP.Focus()
                txtSegBMP.SelectAll()
            End If
        End If
        ' The find dialog is disposed whether or not it returned OK.
        findRoad.Dispose()
    End Sub
    ''' <summary>
    ''' Keeps the DMI panel visible only while the DMI box is ticked.
    ''' </summary>
    Private Sub chkDMI_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDMI.CheckedChanged
        pnlDMI.Visible = chkDMI.Checked
    End Sub

End Class
