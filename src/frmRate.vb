''' <summary>
''' A rating form for one road that steps through it segment by segment. It shows the road and
''' segment mileposts and moves to the next segment from the buttons, from hot keys, from speech
''' commands, or from distance readings sent by a DMI device over a serial port. The data work
''' (WriteToDB, ResetStorage, ProcessHotKeyCommand and others) lives in Overridable methods whose
''' base bodies only show a "not overridden" message, so a subclass supplies them. Port setup runs
''' on dmi_thread, and device replies are handed back to the UI thread through BeginInvoke or
''' Invoke. While dmiStopped is False, each reply sends the next track-data request, so the readings
''' run as a polling loop.
''' </summary>
Public Class frmRate

#Region "VARIABLES"
    ''' <summary>
    ''' Previous PSC rows for this road, filtered to the current segment. It stays Nothing until
    ''' FormatGrid runs, and btnSet_Click and IncrementSegment refilter it only when it is set.
    ''' </summary>
    Private dvPSC As DataView
    ''' <summary>
    ''' Read through CText; this class never reassigns it after the default.
    ''' </summary>
    Friend _CText As String = "0 FT"
    ''' <summary>
    ''' Distress length taken from nudInc. It is written only once blnloaded is True, and
    ''' SyncButtonIncrement is called after each change.
    ''' </summary>
    Private _inc As Integer = 1
    ''' <summary>
    ''' This class never sets it. Until it is True, changes to nudInc leave Increment unchanged.
    ''' </summary>
    Friend blnloaded As Boolean = False

    ''' <summary>
    ''' btnSet.Text doubles as state: btnSet_Click compares it to these two constants to choose
    ''' between defining the next segment and finishing the road.
    ''' </summary>
    Public Const SETandSAVE As String = "SAVE / SET NEXT"
    Public Const SAVEandQUIT As String = "SAVE / QUIT"
    ''' <summary>
    ''' frmRate_Closing asks for confirmation only when this is False; this class never changes it.
    ''' </summary>
    Friend blnsaved As Boolean = True

    Friend RightClick As String
    Private _roadInfo As clsRoadInfo
    ''' <summary>
    ''' Set by ReverseRoad. Once True, finishing the road closes the form instead of offering the
    ''' reverse direction again.
    ''' </summary>
    Private blnBeenReversed As Boolean = False

    'Concurrent machine experiment.
    Private communication As CommManager
    ''' <summary>
    ''' One-shot flag for the 100-foot warning. Speaking the warning clears it, and queuing a
    ''' segment advance sets it again.
    ''' </summary>
    Private doWarning As Boolean = True
    ''' <summary>
    ''' Created in every case and used for spoken cues even when props.UseVoice is False. Only the
    ''' recognizer in speech depends on UseVoice.
    ''' </summary>
    Protected voice As System.Speech.Synthesis.SpeechSynthesizer
    ''' <summary>
    ''' Stays Nothing unless props.UseVoice is True, so its handlers never fire otherwise.
    ''' </summary>
    Protected WithEvents speech As Speak
    ''' <summary>
    ''' True means held. Only when it is False does StartFetch send another track-data request after
    ''' each reply.
    ''' </summary>
    Private dmiStopped As Boolean = False
    Private props As clsApplicationProperties
    Protected distressBoundButtons As System.Collections.Generic.List(Of DistressBoundButton)
    Private _calRatio As Decimal
    ''' <summary>
    ''' Guards the end-of-road save and prompts inside DMI_IncrementOrQuit.
    ''' </summary>
    Private _endOfRoad As Boolean = False
    ''' <summary>
    ''' Popup built by lnkPrevPSC_LinkClicked and closed and disposed by its X button handler.
    ''' </summary>
    Private prevPSCForm As Form
    ''' <summary>
    ''' Runs InitializeDMI off the UI thread; ReverseRoad aborts it and starts a new one.
    ''' </summary>
    Private dmi_thread As System.Threading.Thread
    Private doSlow As Boolean = True
    Private doFast As Boolean = True 'Whether or not the next segment warning for DM should be done.
    ''' <summary>
    ''' Last distance reading in miles. InitializeDMI seeds it with SegBMP, and the
    ''' reversed-direction check compares each new reading against it.
    ''' </summary>
    Private lastDist As Decimal
    ''' <summary>
    ''' Set when a reply queues DMI_IncrementOrQuit and cleared when it has run, so replies that
    ''' arrive before the segment advances queue no second advance or end-of-road save.
    ''' </summary>
    Private incrementQueued As Boolean

    ''' <summary>
    ''' On, Off or TempOff. Only On lets frmRate_KeyDown act on hot keys; TempOff is set when focus
    ''' enters a text control or leaves the form.
    ''' </summary>
    Private _hotKeyStatus As HotKeyStates
    ''' <summary>
    ''' These delegates carry calls from the serial and speech threads onto the UI thread through
    ''' Invoke or BeginInvoke.
    ''' </summary>
    Private Delegate Sub IncrementSegmentDelegate()
    Private Delegate Sub SetControlTextDelegate(ByVal ctrl As Control, ByVal text As String)
    Private Delegate Sub SetSpeechImageDelegate(ByVal key As String)
    Private Delegate Sub SpeechCommandDelegate(ByVal cmd As Speak.MiscCommand)

#End Region

    ''' <summary>
    ''' Parameterless constructor for the designer; the RoadInfo constructor calls it first so the
    ''' controls exist before InitInterface fills them.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Public Sub New(ByVal RoadInfo As clsRoadInfo)
        Me.New() 'Call default constructor

        ' Any exception is shown in a message box rather than thrown, so the caller still gets a
        ' form whose later steps may not have run.
        Try
            props = RoadInfo.Data.ApplicationProperties
            _roadInfo = RoadInfo

            voice = New System.Speech.Synthesis.SpeechSynthesizer
            If props.UseVoice Then
                speech = New Speak
                Panel6.Visible = True
            End If

            ' Hot keys start enabled; btnHotKeys and focus changes switch them afterwards.
            _hotKeyStatus = HotKeyStates.On
            If RoadInfo.UseDMI = True Then
                ' Port setup runs on its own thread, so InitInterface below can run while
                ' InitializeDMI is still opening the port.
                dmi_thread = New System.Threading.Thread(AddressOf Me.InitializeDMI)
                dmi_thread.Start()
            End If

            InitInterface()
        Catch ex As Exception
            MessageBox.Show("Error occurred initializing new rating form:" + vbCrLf + vbCrLf + ex.Message + vbCrLf + vbCrLf + ex.ToString, "Error", MessageBoxButtons.OK)
        End Try
    End Sub

#Region "PROPERTIES"
    Friend ReadOnly Property RoadInfo() As clsRoadInfo
        Get
            Return _roadInfo
        End Get
    End Property

    Friend Property Increment() As Integer
        Get
            Return _inc
        End Get
        Set(ByVal Value As Integer)
            _inc = Value
        End Set
    End Property

    Friend ReadOnly Property CText() As String
        Get
            Return _CText
        End Get
    End Property

#End Region

#Region "METHODS"

    ''' <summary>
    ''' Fills the road and segment labels from RoadInfo. For example, road number 42 shows as
    ''' "00042" and a milepost of 1.5 shows as "1.500".
    ''' </summary>
    Private Sub InitInterface()
        'Initializes Seg/Rd info

        lblPSC.Text = "100"

        lblNum.Text = Format(RoadInfo.RoadNumber, "00000")
        lblName.Text = RoadInfo.RoadName
        lblRdBMP.Text = Format(RoadInfo.RoadBMP, "#0.000")
        lblRdEMP.Text = Format(RoadInfo.RoadEMP, "#0.000")

        lblSegBMP.Text = Format(RoadInfo.SegBMP, "#0.000")
        lblSegEMP.Text = Format(RoadInfo.SegEMP, "#0.000")
        lblDir.Text = RoadInfo.Lanes

        If lblSegEMP.Text <> "" Then
            'Initializes 'SET SEG' or 'SAVE/QUIT' button
            If _roadInfo.RoadEMP = _roadInfo.SegEMP Then
                btnAuto.Visible = False
                btnSet.Text = SAVEandQUIT
            Else
                btnSet.Text = SETandSAVE
            End If
        End If

        Dim tt As New ToolTip()
        ' Tooltip texts embed the current property values, so they reflect the settings at the
        ' time the form was built.
        tt.SetToolTip(btnAuto, String.Format("Click to save current rating data and increment segment automatically using default segment length of {0}", RoadInfo.Data.ApplicationProperties.SegmentLength))
        tt.SetToolTip(btnSet, "Click to save current segment rating data and define the milepost limits of the next rating segment")
        tt.SetToolTip(btnResetLength, String.Format("Reset the distress length to the default distress length ({0} ft) from properties", RoadInfo.Data.ApplicationProperties.DistressLength))

        ' The DMI buttons start in the held state (Run on, Hold off) to match dmiStopped = True
        ' from InitializeDMI.
        If RoadInfo.UseDMI = True Then
            pnlDMI.Visible = True
            btnRun.Enabled = True
            btnHold.Enabled = False
            btnPD.Enabled = True
        Else
            pnlDMI.Visible = False
        End If
    End Sub

    Private Sub nudInc_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudInc.ValueChanged
        If blnloaded Then
            ' NumericUpDown.Value is Decimal, hence the conversion. SyncButtonIncrement then lets
            ' the subclass pass the new length to its buttons.
            Increment = Convert.ToInt32(nudInc.Value)
            SyncButtonIncrement()
        End If
    End Sub

    Private Sub nudInc_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudInc.Leave
        ' Caps the typed text at 300 before committing it to Value; that assignment raises
        ' ValueChanged.
        If nudInc.Text > 300 Then
            nudInc.Text = 300
        End If
        nudInc.Value = nudInc.Text
    End Sub

    Private Sub btnSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSet.Click
        Dim setSeg As frmSetSeg
        ' With SETandSAVE, frmSetSeg defines the next segment. Unless it is cancelled, the PSC
        ' label and the comment are cleared, the road-end test is applied to the new segment, and
        ' ResetStorage clears the subclass's ratings.
        If btnSet.Text = SETandSAVE Then
            setSeg = New frmSetSeg(Me, True)
            If setSeg.ShowDialog <> DialogResult.Cancel Then
                lblPSC.Text = "100"
                txtComment.Text = ""

                ' A forward segment ends at BMP + length, while a reversed one runs down to BMP −
                ' length. Forward: BMP 2.000, length 0.500, road EMP 2.500 gives the last segment.
                ' Reversed: BMP 1.000, length 0.500, road EMP 0.500 gives the last segment.
                If Not RoadInfo.IsReversed AndAlso (_roadInfo.SegBMP + _roadInfo.SegLength) = _roadInfo.RoadEMP Then
                    btnSet.Text = SAVEandQUIT
                    btnAuto.Visible = False
                ElseIf RoadInfo.IsReversed AndAlso (RoadInfo.SegBMP - RoadInfo.SegLength) = RoadInfo.RoadEMP Then
                    btnSet.Text = SAVEandQUIT
                    btnAuto.Visible = False
                End If

                ResetStorage()
            End If
            ' A dialog is not disposed when it closes; left to the finalizer, Mono lays out its
            ' owner, which may be gone by then.
            setSeg.Dispose()
        ElseIf btnSet.Text = SAVEandQUIT Then
            ' The last segment is written before any prompt, so its data is stored whether the
            ' road is then closed or reversed.
            WriteToDB()
            lblPSC.Text = "100"
            txtComment.Text = ""

            ' Lanes must be non-empty, since Substring(0, 1) throws on an empty string. A first
            ' letter of A, C or O, or a road already reversed, ends the rating; any other letter
            ' offers frmClosing.
            If RoadInfo.Lanes.Substring(0, 1).ToUpper = "A" OrElse RoadInfo.Lanes.Substring(0, 1).ToUpper = "C" OrElse RoadInfo.Lanes.Substring(0, 1).ToUpper = "O" OrElse blnBeenReversed Then
                MessageBox.Show("Ratings for road number " + Format(_roadInfo.RoadNumber, "00000") + " complete.", "Ratings Complete", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Me.Close()
            Else
                Dim closingForm As New frmClosing(RoadInfo)
                Dim result As DialogResult = closingForm.ShowDialog
                If result = Windows.Forms.DialogResult.Yes Then
                    ' Yes reverses the road using the lanes chosen in frmClosing, and No closes
                    ' the form. Any other result leaves the form on the same segment.
                    ReverseRoad(closingForm.Lanes)
                ElseIf result = DialogResult.No Then
                    Me.Close()
                End If

                Me.ResetStorage()
                closingForm.Dispose()
            End If
        Else
            MessageBox.Show("Error")
        End If

        ' Builds the filter from the new segment. For example, SegBMP 1.5 and SegLength 0.25 give
        ' "frommilepost >= 1.5 and frommilepost <= 1.75".
        If dvPSC Is Nothing = False Then dvPSC.RowFilter = "frommilepost >= " + CStr(_roadInfo.SegBMP) + " and frommilepost <= " + CStr(_roadInfo.SegBMP + _roadInfo.SegLength)
    End Sub

    Private Sub btnAuto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAuto.Click
        'Autoincrements seg info
        IncrementSegment()
    End Sub

    ''' <summary>
    ''' Runs on the UI thread from a queued call. Until it clears incrementQueued at its end, no
    ''' reply queues another, even while the end-of-road dialogs are open; _endOfRoad guards the
    ''' end-of-road save and prompts as well.
    ''' </summary>
    Private Sub DMI_IncrementOrQuit()
        ' If the road has not ended, step to the next segment; otherwise stop polling and finish
        ' the road.
        If RoadInfo.SegEMP <> RoadInfo.RoadEMP Then
            IncrementSegment()
            voice.SpeakAsync("Next segment.")
        Else
            ' Setting dmiStopped ends the StartFetch loop, so no further readings queue another
            ' call.
            dmiStopped = True
            If _endOfRoad = False Then
                _endOfRoad = True
                ' Puts the device in hold before the blocking save and prompts run.
                communication.WriteData(DMI_Commands.SetMode(New DMI_Commands.ModeOptions() {DMI_Commands.ModeOptions.Remote, DMI_Commands.ModeOptions.Hold}))
                btnRun.Enabled = True
                btnHold.Enabled = False
                btnPD.Enabled = True
                WriteToDB()
                voice.SpeakAsync("End of road.")
                SaveAndQuitRoad()
            End If
            ' Cleared once the prompts return, so a reversed road can reach its own end later.
            _endOfRoad = False
        End If
        incrementQueued = False
    End Sub

    ''' <summary>
    ''' Same completion choice as the SAVEandQUIT branch of btnSet_Click. Here the caller has
    ''' already written the data, and ResetStorage runs only when the road is reversed.
    ''' </summary>
    Private Sub SaveAndQuitRoad()
        If RoadInfo.Lanes.Substring(0, 1).ToUpper = "A" OrElse RoadInfo.Lanes.Substring(0, 1).ToUpper = "C" OrElse RoadInfo.Lanes.Substring(0, 1).ToUpper = "O" OrElse blnBeenReversed Then
            MessageBox.Show("Ratings for road number " + Format(_roadInfo.RoadNumber, "00000") + " complete.", "Ratings Complete", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.Close()
        Else
            Dim closingForm As New frmClosing(RoadInfo)
            Dim Result As DialogResult = closingForm.ShowDialog
            If Result = Windows.Forms.DialogResult.Yes Then
                ReverseRoad(closingForm.Lanes)
                ResetStorage()
            ElseIf Result = DialogResult.No Then
                Me.Close()
            End If
            closingForm = Nothing
        End If
    End Sub

    Private Sub IncrementSegment()
        ' Data is written before StepNextBMP, so it is saved under the mileposts of the segment
        ' just rated.
        WriteToDB()

        lblPSC.Text = "100"
        _roadInfo.StepNextBMP()

        lblSegBMP.Text = Format(_roadInfo.SegBMP, "#0.000")
        lblSegEMP.Text = Format(_roadInfo.SegEMP, "#0.000")

        ' The road-end test uses the new segment, so stepping onto the final segment hides Auto
        ' and shows save and quit.
        If _roadInfo.SegEMP = _roadInfo.RoadEMP Then
            btnAuto.Visible = False
            btnSet.Text = SAVEandQUIT
        Else
            btnAuto.Visible = True
            btnSet.Text = SETandSAVE
        End If
        If dvPSC Is Nothing = False Then dvPSC.RowFilter = "frommilepost >= " + CStr(_roadInfo.SegBMP) + " and frommilepost <= " + CStr(_roadInfo.SegBMP + _roadInfo.SegLength)
        ResetStorage()
    End Sub

    'Inhereted Subs from Concrete Forms
    Friend Overridable Sub ResetStorage()
        ' IncrementSegment, btnSet_Click and DMI_IncrementOrQuit all call WriteToDB and
        ' ResetStorage, so a form that keeps these base bodies saves nothing and only shows these
        ' messages.
        MessageBox.Show("ResetStorage not overridden")
    End Sub
    Friend Overridable Sub SyncButtonIncrement()
        MessageBox.Show("SyncButtonIncrement not overridden")
    End Sub
    Friend Overridable Sub loadCommandText()
        MessageBox.Show("loadCommandText not overridden")
    End Sub
    Friend Overridable Sub WriteToDB()
        MessageBox.Show("WriteToDB not overridden")
    End Sub
    Friend Overridable Sub Reset()
        MessageBox.Show("Reset not overridden")
    End Sub
    Friend Overridable Sub ResetAll()
        MessageBox.Show("ResetAll not overridden")
    End Sub
    ''' <summary>
    ''' Called by frmRate_KeyDown with a distress name ("Transverse", "Longitudinal", "Alligator",
    ''' "Patching") and a severity.
    ''' </summary>
    Friend Overridable Sub ProcessHotKeyCommand(ByVal distress As String, ByVal sev As DistressBase.Severity)
        MessageBox.Show("ProcessHotKeyCommand not overridden")
    End Sub
    Friend Overridable Sub Undo()
        MessageBox.Show("UpdateButtonIncrement not overridden")
    End Sub
    Friend Overridable Sub UpdateButtonIncrement()
        MessageBox.Show("UpdateButtonIncrement not overridden")
    End Sub

    ''' <summary>
    ''' For example, ("Alligator", 35) shows the caption "ALLIGATOR" and the total "35%".
    ''' </summary>
    Friend Sub SetTotalDisplay(ByVal distress As String, ByVal percent As Integer)
        'Sets the total percentage for the current distress
        lblTotalCaption.Visible = True
        lblTotal.Visible = True
        lblTotalCaption.Text = distress.ToUpper
        lblTotal.Text = CStr(percent) + "%"

    End Sub

    ''' <summary>
    ''' Hides the total and clears both labels, so a later SetTotalDisplay starts from empty text.
    ''' </summary>
    Friend Sub ResetTotalDisplay()
        lblTotalCaption.Visible = False
        lblTotal.Visible = False
        lblTotal.Text = ""
        lblTotalCaption.Text = ""
    End Sub
#End Region

    Private Sub frmRate_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Asks only when the data is unsaved; answering No cancels the close.
        If blnsaved = False Then
            Dim r As DialogResult = MessageBox.Show("Are you sure you want to exit " + vbNewLine + "without saving?", "Exiting" _
            , MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If r = DialogResult.No Then
                e.Cancel = True
            Else
                ' DirectCast throws unless ParentForm is frmMain.
                DirectCast(Me.ParentForm, frmMain).sbMain.Panels(0).Text = "Ready"
                If RoadInfo.UseDMI Then
                    ' dmiStopped is set and the handler removed before the port closes, so a late
                    ' reply neither polls again nor reaches this form.
                    dmiStopped = True
                    RemoveHandler communication.IncomingMessage, AddressOf Communication_IncomingMessage
                    communication.WriteData(DMI_Commands.SetMode(New DMI_Commands.ModeOptions() {DMI_Commands.ModeOptions.Hold}))
                    communication.ClosePort()
                    communication = Nothing
                End If
                ' Focus leaves the tab page first: Mono's TabControl fails when the page holding
                ' the focus is removed.
                Me.Parent.Parent.Focus()
                Me.Parent.Dispose()
            End If
        Else
            ' Saved path: the same teardown as above, without the question.
            DirectCast(Me.ParentForm, frmMain).sbMain.Panels(0).Text = "Ready"
            If RoadInfo.UseDMI Then
                dmiStopped = True
                RemoveHandler communication.IncomingMessage, AddressOf Communication_IncomingMessage
                communication.WriteData(DMI_Commands.SetMode(New DMI_Commands.ModeOptions() {DMI_Commands.ModeOptions.Hold}))
                communication.ClosePort()
                communication = Nothing
            End If
            Me.Parent.Parent.Focus()
            Me.Parent.Dispose()
        End If
    End Sub

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        Reset()
    End Sub

    Private Sub mnuResetAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuResetAll.Click
        ResetAll()
    End Sub

    Private Sub FormatGrid(ByVal props As clsApplicationProperties, ByVal dg As DataGrid)
        dg.TableStyles.Clear()
        Dim tbl As New DataTable

        Try
            ' OleDb matches "?" placeholders by position, so the parameter name passed to
            ' AddWithValue has no effect and only the order counts.
            Dim adapter As New OleDb.OleDbDataAdapter("select psc,frommilepost,tomilepost,ratingdate,lane from lastpsc where roadnumber=?", props.Connect)
            adapter.SelectCommand.Parameters.AddWithValue("?", _roadInfo.RoadNumber)
            adapter.Fill(tbl)

            ' Shows only rows in the current segment, sorted by ratingdate. Fill leaves the loaded
            ' rows Unchanged, which is the row state the view keeps.
            dvPSC = New DataView(tbl, "frommilepost >= " + CStr(_roadInfo.SegBMP) + " and frommilepost <= " + CStr(_roadInfo.SegBMP + _roadInfo.SegLength), "ratingdate", DataViewRowState.Unchanged)

            Dim grdstyle As New DataGridTableStyle
            grdstyle.MappingName = tbl.TableName

            'Columns created for the rate form
            Dim textColumn As DataGridTextBoxColumn

            textColumn = New DataGridTextBoxColumn
            textColumn.Alignment = HorizontalAlignment.Center
            textColumn.MappingName = "PSC"
            textColumn.Width = "50"
            textColumn.HeaderText = "PSC"
            grdstyle.GridColumnStyles.Add(textColumn)
            textColumn = Nothing

            textColumn = New DataGridTextBoxColumn
            textColumn.Alignment = HorizontalAlignment.Center
            textColumn.MappingName = "frommilepost"
            textColumn.Width = 50
            textColumn.Format = "###0.000"
            textColumn.HeaderText = "BMP"
            grdstyle.GridColumnStyles.Add(textColumn)

            textColumn = New DataGridTextBoxColumn
            textColumn.Alignment = HorizontalAlignment.Center
            textColumn.MappingName = "tomilepost"
            textColumn.Width = 50
            textColumn.Format = "###0.000"
            textColumn.HeaderText = "EMP"
            grdstyle.GridColumnStyles.Add(textColumn)

            textColumn = New DataGridTextBoxColumn
            textColumn.Alignment = HorizontalAlignment.Center
            textColumn.MappingName = "ratingdate"
            Using g As Graphics = dg.CreateGraphics
                ' The column width is the measured width of a sample date in the header font plus
                ' 10 pixels, so dates fit.
                textColumn.Width = g.MeasureString("12/31/2055", dg.HeaderFont).Width + 10
            End Using
            textColumn.HeaderText = "DATE"
            grdstyle.GridColumnStyles.Add(textColumn)
            textColumn = Nothing


            textColumn = New DataGridTextBoxColumn
            textColumn.Alignment = HorizontalAlignment.Left
            textColumn.MappingName = "Lane"
            textColumn.HeaderText = "LANE"
            textColumn.Width = 120
            grdstyle.GridColumnStyles.Add(textColumn)
            textColumn = Nothing


            'Adds the styles to the grid
            dg.TableStyles.Add(grdstyle)
            dg.DataSource = dvPSC

        Catch ex As OleDb.OleDbException
            MessageBox.Show(ex.Message)

        End Try

    End Sub

#Region "REVERSE CODE"
    Private Sub ReverseRoad(ByVal NewLanes As String)
        ' RoadInfo.ReverseRoad changes the direction and mileposts; the road-end test and labels
        ' below are then reapplied to the new values.
        RoadInfo.ReverseRoad(NewLanes)

        If Not RoadInfo.IsReversed AndAlso (_roadInfo.SegBMP + _roadInfo.SegLength) = _roadInfo.RoadEMP Then
            btnSet.Text = SAVEandQUIT
            btnAuto.Visible = False
        ElseIf RoadInfo.IsReversed AndAlso (RoadInfo.SegBMP - RoadInfo.SegLength) = RoadInfo.RoadEMP Then
            btnSet.Text = SAVEandQUIT
            btnAuto.Visible = False
        Else
            btnSet.Text = SETandSAVE
            btnAuto.Visible = True
        End If

        lblRdBMP.Text = Format(RoadInfo.RoadBMP, "#0.000")
        lblRdEMP.Text = Format(RoadInfo.RoadEMP, "#0.000")

        lblSegBMP.Text = Format(RoadInfo.SegBMP, "#0.000")
        lblSegEMP.Text = Format(RoadInfo.SegEMP, "#0.000")
        lblDir.Text = RoadInfo.Lanes

        ' From here on, reaching the road end completes the road instead of offering another
        ' reversal.
        blnBeenReversed = True

        'Close and re-initialize DMI
        'Concurrent machine experiment.
        If RoadInfo.UseDMI Then
            RemoveHandler communication.IncomingMessage, AddressOf Communication_IncomingMessage
            If communication IsNot Nothing Then communication.ClosePort()
            communication = Nothing
            dmi_thread.Abort()
            dmi_thread = New System.Threading.Thread(AddressOf Me.InitializeDMI)
            dmi_thread.Start()
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Attached by AddHandler to the popup's X button. Closing the popup ends its ShowDialog in
    ''' lnkPrevPSC_LinkClicked.
    ''' </summary>
    Private Sub btnClosePrevPSCform_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        With prevPSCForm
            .Close()
            .Dispose()
        End With
    End Sub
    Private Sub lnkPrevPSC_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkPrevPSC.LinkClicked
        Try
            ' Builds a borderless, topmost popup that covers this form, with the grid at half its
            ' height centered below the X button. For example, a popup 600 wide gives a grid 560
            ' wide at x = 300 − 280 = 20.
            prevPSCForm = New Form
            Dim dg As New DataGrid
            dg.ReadOnly = True
            dg.CaptionText = "Previous PSCs"
            FormatGrid(DirectCast(Me.ParentForm, frmMain).AppProperties, dg)

            With prevPSCForm
                .BackColor = Color.Black
                .FormBorderStyle = Windows.Forms.FormBorderStyle.None
                .Opacity = 0.98
                .Size = New Point((Size.Width - 5), (Size.Height - 32))
                .StartPosition = FormStartPosition.Manual

                .TopMost = True
                .ShowInTaskbar = False
                .Location = Me.PointToScreen(New Point(0, 0))
                Dim btn As New Button
                btn.Text = "X"
                btn.ForeColor = Color.White
                btn.Font = New Font(btn.Font.Name, btn.Font.Size, FontStyle.Bold)
                btn.BackColor = Color.Red
                .Controls.Add(btn)
                btn.Location = New Point((.Width - btn.Width - 5), 15)
                AddHandler btn.Click, AddressOf btnClosePrevPSCform_Click

                .Controls.Add(dg)
                dg.Visible = True
                dg.Size = New Point(.Width - 40, (.Height / 2))
                dg.Location = New Point(((.Width / 2) - (dg.Width / 2)), 15 + btn.Height + 5)

                ' Modal: this call blocks until the X button closes the popup.
                .ShowDialog()
            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub


    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

#Region "interface"

    Public ReadOnly Property DMI_Stopped() As Boolean
        Get
            Return dmiStopped
        End Get
    End Property

#End Region

#Region "Private Methods"
    'Concurrent machine experiment.
    Private Sub InitializeDMI()
        dmiStopped = True 'Because the dmi initializes to a stopped position.
        ' Runs on dmi_thread. A port is created only when none exists, so after ReverseRoad clears
        ' communication a new one opens on RoadInfo.SerialPort.
        If communication Is Nothing Then
            communication = New CommManager("9600", "None", "One", "8", RoadInfo.SerialPort, New System.Windows.Forms.RichTextBox)
            AddHandler communication.IncomingMessage, AddressOf Communication_IncomingMessage
            communication.OpenPort()
        End If
        If RoadInfo.IsReversed Then
            ' CountDown is added only for a reversed road, as in every mode change in this class.
            ' Both branches leave the device in Hold.
            communication.WriteData(DMI_Commands.SetMode(New DMI_Commands.ModeOptions() {DMI_Commands.ModeOptions.CountDown, DMI_Commands.ModeOptions.Remote, DMI_Commands.ModeOptions.Hold}))
        Else
            communication.WriteData(DMI_Commands.SetMode(New DMI_Commands.ModeOptions() {DMI_Commands.ModeOptions.Remote, DMI_Commands.ModeOptions.Hold}))
        End If
        ' Presets the device distance to SegBMP, converted to pulses with the calibration ratio,
        ' so readings come back as mileposts. SetControlText is needed because this runs on a
        ' worker thread.
        communication.WriteData(DMI_Commands.SetDist(DMI_Commands.ConvertDistanceToPulses(RoadInfo.CalibrationRatio, RoadInfo.SegBMP, DMI_Commands.Units.Miles)))
        lastDist = RoadInfo.SegBMP
        SetControlText(lblCurrentDist, lastDist.ToString)
    End Sub
    Private Sub StartFetch()
        ' Each reply calls this again, so track-data requests continue until dmiStopped becomes
        ' True.
        If dmiStopped = False Then communication.WriteData(DMI_Commands.ReadRoadTrackData)
    End Sub
    Private Sub Communication_IncomingMessage(ByVal message As String)
        Dim original As String = message
        Try
            ' Replies without a pipe are not parsed, but they still keep the polling loop going.
            If message.Length > 0 AndAlso message.Contains("|") Then

                ' After an optional leading colon, the first character is the heading and the
                ' payload runs from the next character up to the first pipe. For example, ":Tab cd
                ' ef 12|x" gives heading "T" and payload "ab cd ef 12".
                If message.StartsWith(":") Then message = message.Substring(1)

                Dim heading As String = message.Substring(0, 1)
                If message.IndexOf("|") > 0 Then
                    'The substring ends where the first pipe delimiter is found.
                    message = message.Substring(1, message.IndexOf("|") - 1)
                End If

                Select Case heading
                    Case "T" 'Received from the R10 Track data message. It has the additional speed attached at the end of the message
                        If message.Contains("TA ") Then MessageBox.Show(message)
                        ' Four space-separated tokens are converted in place: speed to mph,
                        ' distance and range to miles, and the fourth from hex to decimal. A
                        ' failed conversion leaves the raw token in place.
                        Dim tokens As String() = message.Split(" ")
                        If tokens.Length = 4 Then
                            Try
                                tokens(0) = DMI_Commands.ConvertPulsesToSpeed(RoadInfo.CalibrationRatio, tokens(0), DMI_Commands.Speeds.MPH)
                            Catch ex As Exception
                                'When it fails, it is usually because there is no character at that location so just leave a space there so that it looks like there was no data.
                                MessageBox.Show("Speed parsing error:  " + ex.Message)
                            End Try
                            Try
                                tokens(1) = DMI_Commands.ConvertPulsesToDistance(RoadInfo.CalibrationRatio, tokens(1), DMI_Commands.Units.Miles)
                            Catch ex As Exception
                                MessageBox.Show("distance parsing error:  " + ex.Message)
                            End Try
                            Try
                                tokens(2) = DMI_Commands.ConvertPulsesToDistance(RoadInfo.CalibrationRatio, tokens(2), DMI_Commands.Units.Miles)
                            Catch ex As Exception
                                MessageBox.Show("range parsing error:  " + ex.Message)
                            End Try
                            Try
                                tokens(3) = Long.Parse(tokens(3), System.Globalization.NumberStyles.HexNumber).ToString
                            Catch ex As Exception
                            End Try
                            ' The distance token may still hold raw text after a failed
                            ' conversion, so it is checked before any comparison.
                            If IsNumeric(tokens(1)) Then
                                SetControlText(lblCurrentDist, Math.Round(CDec(tokens(1)), 3))
                                ' Forward direction: the advance is queued once the distance from
                                ' SegBMP reaches SegLength. For example, SegBMP 1.000 with length
                                ' 0.100 queues at a reading of 1.100.
                                If Not RoadInfo.IsReversed AndAlso ((CDec(tokens(1)) - RoadInfo.SegBMP) >= RoadInfo.SegLength) Then
                                    If Not incrementQueued Then incrementQueued = True : Me.BeginInvoke(New IncrementSegmentDelegate(AddressOf DMI_IncrementOrQuit))
                                    doWarning = True
                                Else
                                    ' Reversed direction: the reading must be below SegBMP, and
                                    ' either the segment length has been covered or the reading
                                    ' has risen above the last one. For example, SegBMP 2.000 with
                                    ' length 0.100 queues at 1.900.
                                    If RoadInfo.IsReversed AndAlso CDec(tokens(1)) < RoadInfo.SegBMP AndAlso ((RoadInfo.SegBMP - CDec(tokens(1))) >= RoadInfo.SegLength OrElse CDec(tokens(1)) > lastDist) Then
                                        If Not incrementQueued Then incrementQueued = True : Me.BeginInvoke(New IncrementSegmentDelegate(AddressOf DMI_IncrementOrQuit))
                                        doWarning = True
                                    Else
                                        ' 100 feet is 100/5280 ≈ 0.0189 mile, which rounds to
                                        ' 0.019. The warning is spoken only if a reading lands on
                                        ' that rounded gap, and only once until doWarning is set
                                        ' again.
                                        If Not RoadInfo.IsReversed AndAlso Math.Round((RoadInfo.SegEMP - CDec(tokens(1))), 3) = 0.019 Then
                                            If doWarning Then
                                                voice.SpeakAsync("Next segment in 100 feet.")
                                                doWarning = False
                                            End If
                                        ElseIf RoadInfo.IsReversed AndAlso Math.Round((CDec(tokens(1)) - RoadInfo.SegEMP), 3) = 0.019 Then
                                            If doWarning Then
                                                voice.SpeakAsync("Next segment in 100 feet.")
                                                doWarning = False
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                            ' Updated after the comparisons, so the reversed check above compares
                            ' against the previous reading.
                            If IsNumeric(tokens(1)) Then lastDist = CDec(tokens(1))
                        End If
                    ' These headings are accepted but not acted on.
                    Case "C"
                    Case "S"
                    Case "Y"
                    Case "N"
                End Select
                If dmiStopped = False Then StartFetch()
            Else
                If dmiStopped = False Then StartFetch()
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("Message {0} could not be parsed.", original), "Error", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub
    ''' <summary>
    ''' Off the UI thread, it calls itself through Invoke, which blocks the caller until the UI
    ''' thread has set the text.
    ''' </summary>
    Private Sub SetControlText(ByVal ctrl As Control, ByVal text As String)
        If ctrl.InvokeRequired Then
            ctrl.Invoke(New SetControlTextDelegate(AddressOf SetControlText), ctrl, text)
        Else
            ctrl.Text = text
        End If
    End Sub
#End Region

    Public Sub SetDistance(ByVal distance As Decimal)
        ' Presets the device counter. The label is set directly, so this must be called on the UI
        ' thread.
        communication.WriteData(DMI_Commands.SetDist(DMI_Commands.ConvertDistanceToPulses(RoadInfo.CalibrationRatio, distance, DMI_Commands.Units.Miles)))
        lblCurrentDist.Text = distance
    End Sub
    Private Sub btnHold_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnHold.Click
        ' Stops polling, then puts the device in Hold. The single read that follows arrives while
        ' dmiStopped is True, so it updates the display without starting another poll.
        dmiStopped = True
        btnRun.Enabled = True
        btnHold.Enabled = False
        btnPD.Enabled = True
        If RoadInfo.IsReversed Then
            communication.WriteData(DMI_Commands.SetMode(New DMI_Commands.ModeOptions() {DMI_Commands.ModeOptions.Hold, DMI_Commands.ModeOptions.Remote, DMI_Commands.ModeOptions.CountDown}))
        Else
            communication.WriteData(DMI_Commands.SetMode(New DMI_Commands.ModeOptions() {DMI_Commands.ModeOptions.Hold, DMI_Commands.ModeOptions.Remote}))
        End If
        communication.WriteData(DMI_Commands.ReadRoadTrackData)
    End Sub
    Private Sub btnRun_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRun.Click
        ' Clearing dmiStopped lets the next reply continue the poll loop; the mode drops Hold.
        dmiStopped = False
        btnRun.Enabled = False
        btnHold.Enabled = True
        btnPD.Enabled = False

        If RoadInfo.IsReversed Then
            communication.WriteData(DMI_Commands.SetMode(New DMI_Commands.ModeOptions() {DMI_Commands.ModeOptions.Remote, DMI_Commands.ModeOptions.CountDown}))
        Else
            communication.WriteData(DMI_Commands.SetMode(New DMI_Commands.ModeOptions() {DMI_Commands.ModeOptions.Remote}))
        End If
    End Sub

    Private Sub btnPD_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPD.Click
        ' On OK the device is held and its distance is preset from the dialog's text, read as
        ' miles.
        Dim pd As New DMI_PD
        If pd.ShowDialog = DialogResult.OK Then
            dmiStopped = True
            If RoadInfo.IsReversed Then
                communication.WriteData(DMI_Commands.SetMode(New DMI_Commands.ModeOptions() {DMI_Commands.ModeOptions.Remote, DMI_Commands.ModeOptions.Hold, DMI_Commands.ModeOptions.CountDown}))
            Else
                communication.WriteData(DMI_Commands.SetMode(New DMI_Commands.ModeOptions() {DMI_Commands.ModeOptions.Remote, DMI_Commands.ModeOptions.Hold}))
            End If
            communication.WriteData(DMI_Commands.SetDist(DMI_Commands.ConvertDistanceToPulses(RoadInfo.CalibrationRatio, CDec(pd.TextBox1.Text), DMI_Commands.Units.Miles)))
            lblCurrentDist.Text = pd.TextBox1.Text
        End If
    End Sub

#Region "Custom Implementation Methods"
    ''' <summary>
    ''' Does the same work as btnRun_Click or btnHold_Click, chosen by dmiStopped; used by F4 and
    ''' the speech Stop command.
    ''' </summary>
    Public Sub ToggleRunHold()
        If dmiStopped = True Then
            dmiStopped = False
            btnRun.Enabled = False
            btnHold.Enabled = True
            btnPD.Enabled = False
            If RoadInfo.IsReversed Then
                communication.WriteData(DMI_Commands.SetMode(New DMI_Commands.ModeOptions() {DMI_Commands.ModeOptions.Remote, DMI_Commands.ModeOptions.CountDown}))
            Else
                communication.WriteData(DMI_Commands.SetMode(New DMI_Commands.ModeOptions() {DMI_Commands.ModeOptions.Remote}))
            End If
        Else
            dmiStopped = True
            btnRun.Enabled = True
            btnHold.Enabled = False
            btnPD.Enabled = True
            If RoadInfo.IsReversed Then
                communication.WriteData(DMI_Commands.SetMode(New DMI_Commands.ModeOptions() {DMI_Commands.ModeOptions.Hold, DMI_Commands.ModeOptions.Remote, DMI_Commands.ModeOptions.CountDown}))
            Else
                communication.WriteData(DMI_Commands.SetMode(New DMI_Commands.ModeOptions() {DMI_Commands.ModeOptions.Hold, DMI_Commands.ModeOptions.Remote}))
            End If
            communication.WriteData(DMI_Commands.ReadRoadTrackData)
        End If
    End Sub

    ''' <summary>
    ''' Maps keypad digits to top-row digits, so one hot-key setting covers both (for example,
    ''' NumPad3 becomes D3). Other keys pass through unchanged.
    ''' </summary>
    Function ConvertNumPadKey(ByVal k As System.Windows.Forms.Keys) As System.Windows.Forms.Keys

        Select Case k
            Case Keys.NumPad0
                Return Keys.D0
            Case Keys.NumPad1
                Return Keys.D1
            Case Keys.NumPad2
                Return Keys.D2
            Case Keys.NumPad3
                Return Keys.D3
            Case Keys.NumPad4
                Return Keys.D4
            Case Keys.NumPad5
                Return Keys.D5
            Case Keys.NumPad6
                Return Keys.D6
            Case Keys.NumPad7
                Return Keys.D7
            Case Keys.NumPad8
                Return Keys.D8
            Case Keys.NumPad9
                Return Keys.D9
            Case Else
                Return k
        End Select
    End Function

    Enum HotKeyStates
        Off = 0
        [On] = 1
        TempOff = 2
    End Enum

    Public ReadOnly Property HotKeyState() As HotKeyStates
        Get
            Return _hotKeyStatus
        End Get
    End Property

    Private Sub btnHotKeys_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHotKeys.Click
        ' Image 0 marks On. Off and TempOff both show image 1, and a click from either turns hot
        ' keys back On.
        If _hotKeyStatus = HotKeyStates.On Then
            _hotKeyStatus = HotKeyStates.Off
            btnHotKeys.ImageIndex = 1
        Else
            _hotKeyStatus = HotKeyStates.On
            btnHotKeys.ImageIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' KeyPreview brings every key here first. While hot keys are On, a key (keypad digits taken as
    ''' top-row digits) that equals one of the properties' hot keys adds to that distress.
    ''' </summary>
    Private Sub frmRate_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' F4 is checked before the hot-key state, so run/hold still toggles with hot keys off. In
        ' the Select, the first matching property wins, so a key assigned twice triggers only the
        ' earlier distress.
        If e.KeyCode = Keys.F4 AndAlso RoadInfo.UseDMI Then ToggleRunHold()
        If _hotKeyStatus <> HotKeyStates.On Then Exit Sub
        Select Case ConvertNumPadKey(e.KeyCode)
            Case props.T1key : ProcessHotKeyCommand("Transverse", DistressBase.Severity.Low)
            Case props.T2key : ProcessHotKeyCommand("Transverse", DistressBase.Severity.Medium)
            Case props.T3key : ProcessHotKeyCommand("Transverse", DistressBase.Severity.Hi)
            Case props.L1key : ProcessHotKeyCommand("Longitudinal", DistressBase.Severity.Low)
            Case props.L2key : ProcessHotKeyCommand("Longitudinal", DistressBase.Severity.Medium)
            Case props.L3key : ProcessHotKeyCommand("Longitudinal", DistressBase.Severity.Hi)
            Case props.A1key : ProcessHotKeyCommand("Alligator", DistressBase.Severity.Low)
            Case props.A2key : ProcessHotKeyCommand("Alligator", DistressBase.Severity.Medium)
            Case props.A3key : ProcessHotKeyCommand("Alligator", DistressBase.Severity.Hi)
            Case props.P1key : ProcessHotKeyCommand("Patching", DistressBase.Severity.Low)
            Case props.P2key : ProcessHotKeyCommand("Patching", DistressBase.Severity.Medium)
            Case props.P3key : ProcessHotKeyCommand("Patching", DistressBase.Severity.Hi)
        End Select
    End Sub

    Private Sub frmRate_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Leave
        ' Leaving the form turns hot keys off temporarily, so keys typed elsewhere rate nothing.
        If _hotKeyStatus = HotKeyStates.On Then
            _hotKeyStatus = HotKeyStates.TempOff
            btnHotKeys.ImageIndex = 1
        End If
    End Sub

    Private Sub TextControl_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpDate.Enter, txtComment.Enter, nudInc.Enter
        ' Typing in the date, comment or increment controls must not rate distresses, so hot keys
        ' go to TempOff.
        If _hotKeyStatus = HotKeyStates.On Then
            _hotKeyStatus = HotKeyStates.TempOff
            btnHotKeys.ImageIndex = 1
        End If
    End Sub

    Public Sub AutoNext()
        ' Auto is visible only when this is not the last segment, so AutoNext does nothing on the
        ' final one.
        If btnAuto.Visible Then btnAuto_Click(Nothing, New EventArgs)
    End Sub

    Public Sub SetNext()
        If btnSet.Enabled Then btnSet_Click(Nothing, New EventArgs)
    End Sub

    Public Sub SyncButtonText()
        ' distressBoundButtons is never filled in this class; a subclass must assign it before
        ' this or SyncButtonSegmentLength runs.
        For Each dist As DistressBoundButton In distressBoundButtons
            dist.SynchButtonText()
        Next
    End Sub

    Public Sub SyncButtonSegmentLength()
        For Each dist As DistressBoundButton In distressBoundButtons
            ' Gives every bound button the current segment length in feet.
            dist.SegmentLengthInFeet = RoadInfo.SegLengthInFeet
        Next
    End Sub

    Private Sub btnResetLength_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnResetLength.Click
        ' Setting Value raises ValueChanged, which updates Increment once blnloaded is True.
        nudInc.Value = RoadInfo.Data.ApplicationProperties.DistressLength
    End Sub

    Private Sub btn50_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn50.Click
        ' The preset buttons also set nudInc.Value, so they take the same ValueChanged path as
        ' typed values.
        nudInc.Value = 50
    End Sub

    Private Sub btn100_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn100.Click
        nudInc.Value = 100
    End Sub

    Private Sub btn200_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn200.Click
        nudInc.Value = 200
    End Sub

    Private Sub btn300_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn300.Click
        nudInc.Value = 300
    End Sub
#End Region

#Region "Speech"
    ''' <summary>
    ''' Speak raises its events on the recognizer's thread, so the form is changed through Invoke.
    ''' </summary>
    Private Sub speech_RecognizerAudioStateChanged(ByVal state As System.Speech.Recognition.AudioState) Handles speech.RecognizerAudioStateChanged
        ' Shows the recognizer's audio state as text on the UI thread.
        SetControlText(lblAudioState, state.ToString)
    End Sub

    Private Sub speech_StartedListening() Handles speech.StartedListening
        SetSpeechImage("sound_on.png")
    End Sub

    Private Sub speech_StoppedListening() Handles speech.StoppedListening
        SetSpeechImage("sound_off.png")
    End Sub

    Private Sub SetSpeechImage(ByVal key As String)
        If picSpeech.InvokeRequired Then
            picSpeech.Invoke(New SetSpeechImageDelegate(AddressOf SetSpeechImage), key)
        Else
            ' Looks up the image in imgSpeech by key name: "sound_on.png" while listening,
            ' "sound_off.png" when not.
            picSpeech.Image = imgSpeech.Images(key)
        End If
    End Sub

    ''' <summary>
    ''' Undo is not routed: neither rating form overrides it. Stop only works the DMI.
    ''' </summary>
    Private Sub speech_MiscCommandPhraseDetected(ByVal cmd As Speak.MiscCommand) Handles speech.MiscCommandPhraseDetected
        If Me.InvokeRequired Then
            ' Calls itself through Invoke, so the command runs on the UI thread.
            Me.Invoke(New SpeechCommandDelegate(AddressOf speech_MiscCommandPhraseDetected), cmd)
        ElseIf cmd = Speak.MiscCommand.Auto_Next Then
            AutoNext()
        ElseIf cmd = Speak.MiscCommand.Stop AndAlso RoadInfo.UseDMI Then
            ToggleRunHold()
        End If
    End Sub

    ''' <summary>
    ''' The recognizer is let go of before it stops, so its last events reach no disposed control.
    ''' </summary>
    Private Sub frmRate_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        Dim recognizer As Speak = speech
        speech = Nothing
        If recognizer IsNot Nothing Then recognizer.Dispose()
    End Sub
#End Region
End Class
