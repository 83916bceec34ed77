''' <summary>
''' Gathers a county, user name and password, checks them on a background thread, then offers three
''' checked-list filters and downloads road data on another background thread with the chosen
''' filters. Both background calls use delegate BeginInvoke with EndDownload as the callback, and
''' pass the delegate itself as the async state. EndDownload moves back to the form's thread, reads
''' currentStage to tell which call finished, and reads _userValid or _downloaded, which the worker
''' set. A progress panel with a looping bar covers the form while either call runs. Each list's
''' first row is an added "All" entry that its ItemCheck handler keeps exclusive of the other rows.
''' </summary>
Public Class frmDownload
    Private _appProperties As clsApplicationProperties
    ''' <summary>
    ''' Set just before each BeginInvoke so that EndDownload knows which call it is ending:
    ''' Validation leads to the filter panel, and GetData leads to the finished panel.
    ''' </summary>
    Private currentStage As Stage = Stage.Validation
    ''' <summary>
    ''' Written by ValidateUser on a worker thread and read in EndDownload on the form's thread,
    ''' after EndInvoke has returned.
    ''' </summary>
    Private _userValid As Boolean = False
    ''' <summary>
    ''' Written by GetRoadlog on a worker thread and read in EndDownload once the GetData stage
    ''' ends.
    ''' </summary>
    Private _downloaded As Boolean = False

    Public Sub New(ByVal AppProps As clsApplicationProperties)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _appProperties = AppProps
    End Sub

    ''' <summary>
    ''' The signatures match ValidateUser and GetRoadlog so that those methods can run through
    ''' BeginInvoke.
    ''' </summary>
    Private Delegate Sub DownloadValidateDelegate(ByVal id As Integer, ByVal userid As String, ByVal password As String)
    Private Delegate Sub DownloadRoadsDelegate(ByVal id As Integer, ByVal userid As String, ByVal password As String, _
                                                ByVal groupFilter As String, ByVal distFilter As String, ByVal ffcFilter As String)
    ''' <summary>
    ''' Lets EndDownload post itself to the form's thread with the same IAsyncResult.
    ''' </summary>
    Private Delegate Sub EndDownloadDelegate(ByVal ar As IAsyncResult)

    ''' <summary>
    ''' Only two values exist, and EndDownload treats every value other than Validation as the
    ''' download stage.
    ''' </summary>
    Private Enum Stage
        Validation = 0
        GetData
    End Enum

    ''' <summary>
    ''' Pairs a display name with the admin id that is sent to DownloadData as AdminId.
    ''' </summary>
    Public Class County
        Public cty_name As String
        Public admin_id As Integer

        ''' <summary>
        ''' The combo box shows list items through ToString, so each entry appears by its name.
        ''' </summary>
        Public Overrides Function ToString() As String
            Return cty_name
        End Function

        Public Sub New(ByVal name As String, ByVal adminID As Integer)
            cty_name = name
            admin_id = adminID
        End Sub
    End Class

    Private Sub frmDownload_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Fixed list of county names with sequential ids from 1001 to 1039. The id of the selected
        ' entry is what both background calls receive.
        Dim washingtonCounties As County() = New County() {New County("Adams", 1001), _
                                                           New County("Asotin", 1002), _
                                                           New County("Benton", 1003), _
                                                           New County("Chelan", 1004), _
                                                           New County("Clallam", 1005), _
                                                           New County("Clark", 1006), _
                                                           New County("Columbia", 1007), _
                                                           New County("Cowlitz", 1008), _
                                                           New County("Douglas", 1009), _
                                                           New County("Ferry", 1010), _
                                                           New County("Franklin", 1011), _
                                                           New County("Garfield", 1012), _
                                                           New County("Grant", 1013), _
                                                           New County("Grays Harbor", 1014), _
                                                           New County("Island", 1015), _
                                                           New County("Jefferson", 1016), _
                                                           New County("King", 1017), _
                                                           New County("Kitsap", 1018), _
                                                           New County("Kittitas", 1019), _
                                                           New County("Klickitat", 1020), _
                                                           New County("Lewis", 1021), _
                                                           New County("Lincoln", 1022), _
                                                           New County("Mason", 1023), _
                                                           New County("Okanogan", 1024), _
                                                           New County("Pacific", 1025), _
                                                           New County("Pend Oreille", 1026), _
                                                           New County("Pierce", 1027), _
                                                           New County("San Juan", 1028), _
                                                           New County("Skagit", 1029), _
                                                           New County("Skamania", 1030), _
                                                           New County("Snohomish", 1031), _
                                                           New County("Spokane", 1032), _
                                                           New County("Stevens", 1033), _
                                                           New County("Thurston", 1034), _
                                                           New County("Wahkiakum", 1035), _
                                                           New County("Walla Walla", 1036), _
                                                           New County("Whatcom", 1037), _
                                                           New County("Whitman", 1038), _
                                                           New County("Yakima", 1039)}
        cboCounty.Items.AddRange(washingtonCounties)
        cboCounty.ValueMember = "_adminID"
        cboCounty.DisplayMember = "_name"

        ' Preselects the county whose id equals the licence id in the application properties. If
        ' no id matches, nothing is selected and btnStart will ask for a county.
        For Each county As County In cboCounty.Items
            If county.admin_id = _appProperties.AdminUnitLicenseID Then
                cboCounty.SelectedItem = county
                Exit For
            End If
        Next

    End Sub

    Private Sub btnStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStart.Click
        ' All three inputs are required: a selected county and a user name and password that are
        ' not empty. Otherwise a message is shown and nothing starts.
        If cboCounty.SelectedIndex <> -1 AndAlso _
        txtPassword.Text.Length > 0 AndAlso _
        txtUserName.Text.Length > 0 Then
            Dim d As New DownloadValidateDelegate(AddressOf ValidateUser)
            Dim cb As New AsyncCallback(AddressOf EndDownload)
            ' The delegate travels as AsyncState so that EndDownload can call EndInvoke on the
            ' same delegate.
            Dim state As Object = d
            ' The stage is set before the call starts, so the callback can never see a stale
            ' stage.
            currentStage = Stage.Validation
            BeginDownload()
            ' ValidateUser runs on a thread-pool thread, and EndDownload is called when it returns
            ' or throws.
            d.BeginInvoke(DirectCast(cboCounty.SelectedItem, County).admin_id, txtUserName.Text, txtPassword.Text, cb, state)
        Else
            MessageBox.Show("A county, user name, and password are required before data can be downloaded from Mobility.", "Info", _
                            MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    ''' <summary>
    ''' Moves the bar one step each tick and wraps it. With a Maximum of 100, a value of 100 goes
    ''' back to 0, so the bar loops for as long as the timer runs.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        If ProgressBar1.Value = ProgressBar1.Maximum Then
            ProgressBar1.Value = 0
        Else
            ProgressBar1.Value += 1
        End If
    End Sub

    ''' <summary>
    ''' Runs on a worker thread and only stores the result of DownloadRoadLog. An exception escapes
    ''' to EndInvoke in EndDownload, which shows it.
    ''' </summary>
    Private Sub GetRoadlog(ByVal AdminId As Integer, ByVal UserID As String, ByVal Password As String, _
                        ByVal groupFilter As String, ByVal distFilter As String, ByVal ffcFilter As String)
        _downloaded = DownloadData.DownloadRoadLog(AdminId, UserID, Password, groupFilter, distFilter, ffcFilter)
    End Sub

    ''' <summary>
    ''' Runs on a worker thread. Filters are fetched only after the credentials pass, and nothing is
    ''' bound when validation fails.
    ''' </summary>
    Private Sub ValidateUser(ByVal AdminId As Integer, ByVal UserId As String, ByVal Password As String)
        _userValid = DownloadData.ValidateUser(AdminId, UserId, Password)
        If _userValid Then
            ' Tables 0, 1 and 2 are read below as rating groups, maintenance districts and FFC
            ' rows, in that order.
            Dim retVal As DataSet = DownloadData.GetFilters(AdminId, UserId, Password)
            ' This runs on a worker thread; the lists are bound on the form's thread.
            Me.Invoke(New MethodInvoker(Sub()
                If Not retVal Is Nothing Then
                    If retVal.Tables(0).Rows.Count > 0 Then
                        ' A new row named "All" is put at index 0. Index 0 is what the ItemCheck
                        ' handlers and btnContinue treat as "no restriction".
                        Dim dr As DataRow = retVal.Tables(0).NewRow
                        dr.Item("PavementRatingGroup") = "All"
                        retVal.Tables(0).Rows.InsertAt(dr, 0)
                        With lstRatingGroup
                            .DataSource = retVal.Tables(0)
                            .ValueMember = "PavementRatingGroup"
                            .DisplayMember = "PavementRatingGroup"
                            .SetItemChecked(0, True)
                            ' The handler is attached only after the initial check of "All", so
                            ' that this first check does not run the exclusivity logic.
                            AddHandler lstRatingGroup.ItemCheck, AddressOf lstRatingGroup_ItemCheck
                        End With

                    Else
                        ' An empty table leaves the list unbound and disabled. btnContinue then
                        ' finds no checked items and leaves that filter empty.
                        lstRatingGroup.Enabled = False
                    End If
                    If retVal.Tables(1).Rows.Count > 0 Then
                        Dim dr As DataRow = retVal.Tables(1).NewRow
                        dr.Item("MaintenanceDistrict") = "All"
                        retVal.Tables(1).Rows.InsertAt(dr, 0)
                        With lstMaintDist
                            .DataSource = retVal.Tables(1)
                            .ValueMember = "MaintenanceDistrict"
                            .DisplayMember = "MaintenanceDistrict"
                            .SetItemChecked(0, True)
                            AddHandler lstMaintDist.ItemCheck, AddressOf lstMaintDist_ItemCheck
                        End With
                    Else
                        lstMaintDist.Enabled = False
                    End If
                    If retVal.Tables(2).Rows.Count > 0 Then
                        Dim dr As DataRow = retVal.Tables(2).NewRow
                        ' The "All" row needs an id because FunctionClassTypeID is the
                        ' ValueMember. It gets -1.
                        dr.Item("FunctionClassTypeID") = -1
                        dr.Item("FFC") = "All"
                        retVal.Tables(2).Rows.InsertAt(dr, 0)
                        With lstFFC
                            .DataSource = retVal.Tables(2)
                            .ValueMember = "FunctionClassTypeID"
                            .DisplayMember = "FFC"
                            .SetItemChecked(0, True)
                            AddHandler lstFFC.ItemCheck, AddressOf lstFFC_ItemCheck
                        End With
                    Else
                        lstFFC.Enabled = False
                    End If
                End If
            End Sub))
        End If
    End Sub

    ''' <summary>
    ''' Called on the form's thread before each BeginInvoke. It resets the bar, fills the form with
    ''' the progress panel and starts the timer.
    ''' </summary>
    Private Sub BeginDownload()
        ProgressBar1.Value = 0
        pnlProgress.Dock = DockStyle.Fill
        ' Centres the bar on the form. A form 400 wide with a bar 200 wide gives Left = 400/2 −
        ' 200/2 = 100.
        ProgressBar1.Left = CInt((Me.Width / 2) - (ProgressBar1.Width / 2))
        ProgressBar1.Top = CInt((Me.Height / 2) - (ProgressBar1.Height / 2))
        pnlProgress.Visible = True
        Timer1.Start()
    End Sub

    ''' <summary>
    ''' Called on a thread-pool thread by the AsyncCallback. The controls are only touched after the
    ''' call has been posted to the form's thread.
    ''' </summary>
    Private Sub EndDownload(ByVal ar As IAsyncResult)
        ' BeginInvoke queues this method again on the form's thread with the same ar and returns
        ' at once. The second pass skips this block.
        If Me.InvokeRequired Then
            Me.BeginInvoke(New EndDownloadDelegate(AddressOf EndDownload), ar)
            Exit Sub
        End If

        ' Every panel is hidden and the timer stopped first. Exactly one panel, or none, is shown
        ' again below.
        pnlProgress.Visible = False
        pnlFilter.Visible = False
        pnlFinished.Visible = False
        Timer1.Stop()
        ' The state is the delegate that ran; EndInvoke rethrows what the call threw. That is shown,
        ' and a failed validation opens no panel.
        Try
            ar.AsyncState.EndInvoke(ar)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            If currentStage = Stage.Validation Then Exit Sub
        End Try
        ' ValidateUser's Me.Invoke finished binding the lists before the worker returned, so the
        ' filter panel shown here is already populated.
        If currentStage = Stage.Validation Then
            If _userValid Then
                pnlFilter.Dock = DockStyle.Fill
                pnlFilter.Visible = True
            Else
                MessageBox.Show("The credentials provided were invalid.  Please verify the correct county is selected and that your user name and password is correct.", "Invalid Login", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        ElseIf _downloaded Then
            pnlFinished.Dock = DockStyle.Fill
            pnlFinished.Visible = True
        Else
            ' The failed download has shown its message; the filters show again for another try.
            pnlFilter.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' ItemCheck fires before the check state changes. The handler is detached while it calls
    ''' SetItemChecked, so those calls do not re-enter it, and it is attached again at the end.
    ''' </summary>
    Private Sub lstRatingGroup_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs)
        RemoveHandler lstRatingGroup.ItemCheck, AddressOf lstRatingGroup_ItemCheck
        ' Checking "All" at index 0 unchecks rows 1 to Count−1. Any other change, such as checking
        ' row 2 or unchecking "All", unchecks "All".
        If e.Index = 0 AndAlso Not e.NewValue = CheckState.Unchecked Then
            'set all other checkboxes to unchecked
            For i As Integer = 1 To lstRatingGroup.Items.Count - 1
                lstRatingGroup.SetItemChecked(i, False)
            Next
        Else
            lstRatingGroup.SetItemChecked(0, False)
        End If
        AddHandler lstRatingGroup.ItemCheck, AddressOf lstRatingGroup_ItemCheck
    End Sub

    ''' <summary>
    ''' Same exclusive-"All" rule as for the rating groups, applied to the maintenance district
    ''' list.
    ''' </summary>
    Private Sub lstMaintDist_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs)
        RemoveHandler lstMaintDist.ItemCheck, AddressOf lstMaintDist_ItemCheck
        If e.Index = 0 AndAlso Not e.NewValue = CheckState.Unchecked Then
            'set all other checkboxes to unchecked
            For i As Integer = 1 To lstMaintDist.Items.Count - 1
                lstMaintDist.SetItemChecked(i, False)
            Next
        Else
            lstMaintDist.SetItemChecked(0, False)
        End If
        AddHandler lstMaintDist.ItemCheck, AddressOf lstMaintDist_ItemCheck
    End Sub

    ''' <summary>
    ''' Same exclusive-"All" rule, applied to the FFC list.
    ''' </summary>
    Private Sub lstFFC_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs)
        RemoveHandler lstFFC.ItemCheck, AddressOf lstFFC_ItemCheck
        If e.Index = 0 AndAlso Not e.NewValue = CheckState.Unchecked Then
            'set all other checkboxes to unchecked
            For i As Integer = 1 To lstFFC.Items.Count - 1
                lstFFC.SetItemChecked(i, False)
            Next
        Else
            lstFFC.SetItemChecked(0, False)
        End If
        AddHandler lstFFC.ItemCheck, AddressOf lstFFC_ItemCheck
    End Sub

    Private Sub btnContinue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnContinue.Click
        'Build Filters
        'Rating Groups
        Dim groupFilter As String = ""
        ' The filter stays empty when nothing is checked or when "All" at index 0 is checked.
        ' Otherwise it lists every checked row.
        If Not lstRatingGroup.CheckedItems.Count = 0 AndAlso Not lstRatingGroup.GetItemChecked(0) Then
            For Each chkRow As DataRowView In lstRatingGroup.CheckedItems
                If groupFilter.Length > 0 Then groupFilter += ","
                ' Group names are quoted and joined with commas. Checking groups A and B gives
                ' "'A','B'".
                groupFilter += String.Format("'{0}'", chkRow.Item("PavementRatingGroup").ToString)
            Next
        End If

        Dim distFilter As String = ""
        If Not lstMaintDist.CheckedItems.Count = 0 AndAlso Not lstMaintDist.GetItemChecked(0) Then
            For Each chkRow As DataRowView In lstMaintDist.CheckedItems
                If distFilter.Length > 0 Then distFilter += ","
                ' District names are quoted the same way, so checking D1 and D2 gives "'D1','D2'".
                distFilter += String.Format("'{0}'", chkRow.Item("MaintenanceDistrict").ToString)
            Next
        End If

        Dim ffcFilter As String = ""
        If Not lstFFC.CheckedItems.Count = 0 AndAlso Not lstFFC.GetItemChecked(0) Then
            For Each chkRow As DataRowView In lstFFC.CheckedItems
                If ffcFilter.Length > 0 Then ffcFilter += ","
                ' FFC ids are joined without quotes. Checking ids 3 and 5 gives "3,5".
                ffcFilter += chkRow.Item("FunctionClassTypeID").ToString
            Next
        End If

        Dim d As New DownloadRoadsDelegate(AddressOf GetRoadlog)
        Dim cb As New AsyncCallback(AddressOf EndDownload)
        Dim state As Object = d
        ' Setting GetData makes EndDownload show the finished panel on success. After a failed
        ' download it shows the filter panel again.
        currentStage = Stage.GetData
        BeginDownload()
        ' Sends the same county, user name and password that passed validation, as they are still
        ' in the controls.
        d.BeginInvoke(DirectCast(cboCounty.SelectedItem, County).admin_id, txtUserName.Text, txtPassword.Text, _
                    groupFilter, distFilter, ffcFilter, cb, state)
    End Sub

    ''' <summary>
    ''' Closes the form. btnClose and Button2 below do the same.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub


    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
End Class
