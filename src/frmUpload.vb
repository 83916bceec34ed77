'Summary:
'This form implements the upload wizard, which uploads the surface condition ratings
'stored in the local database to Pavement Mobility.  The actual upload is done by the
'UploadData class; this form starts it on a separate thread, shows its progress, shows the
'results (including the records that failed to upload), and finally backs up the ratings
'to an XML file and clears the local surface condition table.
'====================================================================================

Imports System.Data.OleDb

''' <summary>
''' The wizard shows its pages by docking and toggling three panels in turn: pnlProgress during the
''' upload, pnlResults afterwards, and pnlComplete for the backup and clear.
''' </summary>
Public Class frmUpload
    'This private variable holds properties of this application at runtime including 
    'the administrative unit for the current license
    Private _appProperties As clsApplicationProperties

    'These variables track the status of the upload
    Private processed As Integer = 0
    ''' <summary>
    ''' Both are written by the RecordsProcessed handler on the upload thread and read by
    ''' Timer1_Tick. A total of 0 means no progress has been reported yet.
    ''' </summary>
    Private total As Integer = 0

    'Constructor
    Public Sub New(ByVal AppProps As clsApplicationProperties)
        InitializeComponent()
        ' AdminUnitLicenseID from these properties chooses which county is preselected in
        ' frmUpload_Load.
        _appProperties = AppProps
    End Sub

#Region "County"

    'Pavement Mobility calls counties "Administrative Units".  This nested class encapsulates
    'an administrative unit (a county in our case, but could be a city or some other entity as well)
    Public Class County
        'name of county
        Public cty_name As String
        'the Pavement Mobility's ID for this county
        Public admin_ID As Integer

        'This implementation of ToString() means that the cty_name variable
        'will be displayed in the cboCounty combo in frmUpload.  Otherwise,
        'we would see some other descriptor of this class.
        Public Overrides Function ToString() As String
            ' The combo shows items through ToString, so the county name is what the user sees.
            Return Me.cty_name
        End Function

        'Constructor
        Public Sub New(ByVal name As String, ByVal adminID As Integer)
            'pavement mobility has AdminIDs for all washington counties starting at 1001 for Adams County, 1002 for
            'Asotin, etc...
            cty_name = name
            ' admin_ID is the value passed as AdminId to UploadData.UploadSurfaceConditions.
            admin_ID = adminID
        End Sub
    End Class 'County

#End Region 'County

#Region "Form Events"

    'At the form load, initialize the counties combo from the County class...
    Private Sub frmUpload_Load(ByVal sender As System.Object, _
                               ByVal e As System.EventArgs) Handles MyBase.Load

        'Load up the counties for Washington State.  
        Dim Counties() As County = {New County("Adams", 1001), _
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

        'add the counties to the combo
        cboCounty.Items.AddRange(Counties)

        'The IDs that Pavement Mobility uses to identify particular counties range from 1001-1039.
        'The displayed text is the actual name of the county.
        'The following code just matches the license county (_appProperties.AdminUnitLicenseID) with those now in
        'the combo to select the proper county.
        cboCounty.ValueMember = "_adminID"
        cboCounty.DisplayMember = "_name"

        For Each cnty As County In cboCounty.Items
            ' If no county matches the license's AdminUnitLicenseID, nothing is selected and the
            ' user must pick one before Start will run.
            If cnty.admin_ID = _appProperties.AdminUnitLicenseID Then
                cboCounty.SelectedItem = cnty
                Exit For
            End If
        Next

        'the UploadData class has an event that notifies you when records continue to
        'be processed (processed records, total records).
        AddHandler UploadData.RecordsProcessed, AddressOf UploadData_RecordsProcessed
    End Sub

    'the shared event would keep a closed form alive, so its handler is removed on close.
    Private Sub frmUpload_FormClosed(ByVal sender As Object, _
                                     ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        RemoveHandler UploadData.RecordsProcessed, AddressOf UploadData_RecordsProcessed
    End Sub

    'user clicks on start upload button
    Private Sub btnStart_Click(ByVal sender As Object, _
                               ByVal e As System.EventArgs) Handles btnStart.Click

        'the upload process has required fields: administrative unit (county), username, and password
        If cboCounty.SelectedIndex <> -1 AndAlso _
            txtPassword.Text.Length > 0 AndAlso _
            txtUserName.Text.Length > 0 Then

            'to perform the upload, run UploadSurfaceConditions asynchronously and 
            'show the progress bar.  EndUpload is called once the upload is complete.
            Dim UploadThread As New UploadDelegate(AddressOf UploadSurfaceConditions)
            ' EndUpload runs on the worker thread when UploadSurfaceConditions returns. MyState is
            ' the delegate, on which EndUpload calls EndInvoke.
            Dim Cback As New AsyncCallback(AddressOf Me.EndUpload)
            Dim MyState As Object = UploadThread
            'show the progress bar
            BeginUpload()
            'start the upload on a separate thread.  After the upload is complete,
            'the results are reported (and the callback handles that)
            UploadThread.BeginInvoke(DirectCast(Me.cboCounty.SelectedItem, County).admin_ID, _
                                     Me.txtUserName.Text, _
                                     Me.txtPassword.Text, _
                                     Cback, _
                                     MyState)

        Else
            'not enough information to perform the upload.
            MessageBox.Show("A county, user name, and password are required before data can be uploaded into Mobility.", "Info", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub

    'Update the UI with the progress of the upload
    Private Sub Timer1_Tick(ByVal sender As System.Object, _
                            ByVal e As System.EventArgs) Handles Timer1.Tick

        'update the progress bar.  For example, if processed = 100 and total = 1000
        'then the progress bar should be 100/1000 = 10% complete.
        ProgressBar1.Maximum = total

        'The processed count may exceed the maximum (the upload thread may have changed both
        'since the line above); setting the progress bar value above its maximum would cause an
        'error.  Therefore, proceed as below.
        If processed <= ProgressBar1.Maximum Then
            ' ProgressBar.Value must stay within Minimum..Maximum, so it is clamped. For example,
            ' processed = 1005 and a maximum of 1000 sets Value to 1000.
            ProgressBar1.Value = processed
        Else
            ProgressBar1.Value = ProgressBar1.Maximum
        End If

        'when the upload is complete, total and processed will be equal but will both be 0 at first.
        'therefore consider three cases:
        'case 1: total = processed AND total = 0 -> the upload hasn't started yet, so show the 
        '                                           "x of xxxx caption"
        'case 2: total = processed AND total <> 0 -> the upload is complete, so show a "Finalizing" caption
        'case 3: total <> processed -> the upload isn't complete, so show the "x of xxxx caption"
        If processed >= total AndAlso total <> 0 Then
            ' For example, 1000 of 1000 (or 1005 of 1000) shows "Finalizing...", while 0 of 0
            ' before the first event still shows the count.
            lblProcessed.Text = "Finalizing..."
        Else
            lblProcessed.Text = String.Format("{0} of {1} records uploaded.", processed, total)
        End If
    End Sub

#End Region 'Form Events

#Region "Upload Handles"

    'simple wrapper method for the upload delegate. Just calls UploadData.UploadSurfaceConditions
    Private Function UploadSurfaceConditions(ByVal AdminId As Integer, ByVal UserID As String, _
                                        ByVal Password As String) As Boolean

        ' This runs on a thread-pool thread started by BeginInvoke, not on the UI thread.
        Return UploadData.UploadSurfaceConditions(AdminId, UserID, Password)

    End Function

    'center and show the progress bar and start the timer that updates it.
    Private Sub BeginUpload()
        ProgressBar1.Value = 0
        processed = 0
        total = 0
        Me.pnlProgress.Dock = DockStyle.Fill
        ' Centering uses the form's outer Width and Height, so the border and title bar are
        ' included. The halves are Doubles rounded to Integer when assigned.
        Me.lblProcessed.Left = Me.Width / 2 - Me.lblProcessed.Width / 2
        ' This places the label above the bar with a 4-pixel gap.
        Me.lblProcessed.Top = Me.Height / 2 - Me.ProgressBar1.Height / 2 - (lblProcessed.Height + 4)
        Me.ProgressBar1.Left = Me.Width / 2 - Me.ProgressBar1.Width / 2
        Me.ProgressBar1.Top = Me.Height / 2 - Me.ProgressBar1.Height / 2
        pnlProgress.Visible = True
        ' The timer starts after the panel is shown and only stops in EndUpload, so the progress
        ' UI refreshes for the whole upload.
        Timer1.Start()
    End Sub

    'end the upload progress bar
    Private Sub EndUpload(ByVal ar As IAsyncResult)
        'the upload callback runs on a worker thread, so if this is not the UI thread,
        'call EndUpload again through BeginInvoke to get back on the UI thread.
        If Me.InvokeRequired Then
            ' The worker-thread call only queues this method on the UI thread and returns at once.
            ' Nothing below it may run off the UI thread, because it touches controls.
            Me.BeginInvoke(New EndUploadDelegate(AddressOf EndUpload), ar)
            Exit Sub
        End If

        'now that this code is on the UI thread, it's safe
        'to change the user interface
        pnlProgress.Visible = False

        'EndInvoke gives the upload's result and rethrows what the upload threw.  After a failure
        'no results are loaded, and the page the upload started from shows again.
        Dim uploaded As Boolean = False
        Try
            uploaded = DirectCast(ar.AsyncState, UploadDelegate).EndInvoke(ar)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        If uploaded Then
            'load results into the form.
            LoadResults()

            'show results
            pnlResults.Dock = DockStyle.Fill
            pnlResults.Visible = True
        End If

        ' The timer stops after the results panel is shown. The next BeginUpload restarts it and
        ' resets Value to 0.
        Timer1.Stop()
    End Sub

    'load the results of the upload from the local surface condition table
    Private Sub LoadResults()

        'Create a data table with the rating id, road number, road name, bmp, emp, date rated, 
        'lane, rigid flag, synchFinished, and synchError information
        Dim cmd As OleDb.OleDbCommand = New OleDb.OleDbCommand( _
            "SELECT SurfaceCondition.RatingID, " & _
                    "SurfaceCondition.RoadNumber, " & _
                    "SurfaceCondition.RoadName, " & _
                    "SurfaceCondition.BMP, " & _
                    "SurfaceCondition.EMP, " & _
                    "SurfaceCondition.DateRated, " & _
                    "lane, " & _
                    "SurfaceCondition.RigidRatingFlag, " & _
                    "SurfaceCondition.synchFinished, " & _
                    "SurfaceCondition.synchError " & _
            "FROM SurfaceCondition")
        ' The same database path under the user's ApplicationData folder is built again in
        ' dgErrors_CellContentClick and btnComplete_Click. All three must point to the same file.
        cmd.Connection = New OleDb.OleDbConnection("Provider=Microsoft.Jet.Oledb.4.0;" & _
                                                   "Data Source=" & System.Environment.GetFolderPath(System.Environment.SpecialFolder.ApplicationData) & "\VisRate\VisRate_GISMo.mdb")
        cmd.CommandType = CommandType.Text

        Dim da As OleDbDataAdapter = New OleDbDataAdapter(cmd)
        Dim dt As New DataTable
        ' Fill opens and closes the connection itself when it is closed, so no explicit Open is
        ' needed here.
        da.Fill(dt)

        'make a data view that has only those records that were successfully synched
        Dim vSynched As New DataView(dt)
        vSynched.RowFilter = "synchFinished=True"

        'create a data view that has only those records that were not synched
        Dim vUnsynched As New DataView(dt)
        ' This filter becomes "synchFinished=False". A row whose synchFinished is null matches
        ' neither view, so the success and failure counts can add up to less than the rows in the
        ' table.
        vUnsynched.RowFilter = "synchFinished" & "=" & False

        'the numbers of synched and unsynched records are output
        'in the results screen
        lblSuccess.Text = vSynched.Count
        lblFailed.Text = vUnsynched.Count

        'if there are unsynched records, then we should allow the user to try to fix their
        'error and re-upload.  Otherwise, hide some unneeded UI mechanisms.
        If vUnsynched.Count > 0 Then
            ' While any record has failed, Next stays disabled, so the backup-and-clear step can
            ' only be reached after an upload with zero failures.
            InitErrorGrid(vUnsynched)
            dgErrors.Visible = True
            btnTryAgain.Enabled = True
            btnResultsNext.Enabled = False
        Else
            dgErrors.Visible = False
            btnTryAgain.Enabled = False 'disable the try again button b/c they got zero errors.
            btnResultsNext.Enabled = True 'complete the upload... they got zero errors
        End If

    End Sub

    'intialize the error grid with the records that failed to upload.
    Private Sub InitErrorGrid(ByVal failures As DataView)

        ' Columns are cleared first because Try Again calls this again, and the columns would
        ' otherwise be added twice.
        dgErrors.Columns.Clear()

        'add a link to edit the failed rows
        Dim colEdit As DataGridViewLinkColumn = New DataGridViewLinkColumn()
        ' Added before its Text is set: Mono's link column throws on Text while it has no grid.
        dgErrors.Columns.Add(colEdit)
        ' With UseColumnTextForLinkValue, every row shows the same "edit" link text instead of a
        ' bound value.
        colEdit.Text = "edit"
        colEdit.UseColumnTextForLinkValue = True

        Dim colRoadNumber As New DataGridViewTextBoxColumn
        With colRoadNumber
            .DataPropertyName = "RoadNumber"
            .HeaderText = "Road#"
        End With
        dgErrors.Columns.Add(colRoadNumber)

        'Define the bmp column
        Dim colBMP As New DataGridViewTextBoxColumn
        With colBMP
            .DataPropertyName = "BMP"
            .HeaderText = "BMP"
        End With
        dgErrors.Columns.Add(colBMP)

        'Define the emp column
        Dim colEMP As New DataGridViewTextBoxColumn
        With colEMP
            .DataPropertyName = "EMP"
            .HeaderText = "EMP"
        End With
        dgErrors.Columns.Add(colEMP)

        'Define the error column
        Dim colErr As New DataGridViewTextBoxColumn
        With colErr
            .DataPropertyName = "synchError"
            .HeaderText = "Error"
            .AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        End With

        dgErrors.Columns.Add(colErr)

        ' Only the columns defined above are shown. The edit link column stays at index 0, which
        ' dgErrors_CellContentClick relies on.
        dgErrors.AutoGenerateColumns = False
        dgErrors.AllowUserToAddRows = False
        dgErrors.AllowUserToDeleteRows = False
        dgErrors.ReadOnly = True
        ' The DataSource is the DataView itself. dgErrors_CellContentClick casts it back to a
        ' DataView to find the RatingID for the clicked row.
        dgErrors.DataSource = failures
    End Sub

    'Event handler for UploadData_RecordsProcessed event.  Stores the progress
    'of the upload; the timer shows it in the UI.
    Private Sub UploadData_RecordsProcessed(ByVal _processed As Integer, _
                                            ByVal _total As Integer)
        ' This runs on the upload thread. It only stores two integers, which the timer reads on
        ' the UI thread. Controls must not be touched here.
        Me.processed = _processed
        Me.total = _total
    End Sub

    'Mono's link cells lose UseColumnTextForLinkValue when the grid copies them, so the link
    'text is given here; without it the link is empty and cannot be clicked.
    Private Sub dgErrors_CellFormatting(ByVal sender As Object, _
                                        ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles dgErrors.CellFormatting
        If e.ColumnIndex = 0 Then e.Value = "edit"
    End Sub

    'The Failures datagrid allows the user to edit the record that failed to upload.
    'In this routine, when the user clicks the Edit link they will be taken to the
    'frmEditSingle form with the failed record.
    Private Sub dgErrors_CellContentClick(ByVal sender As System.Object, _
                                          ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgErrors.CellContentClick

        'if the user clicks on the first column, it is assumed they clicked the edit link
        If e.ColumnIndex = 0 Then

            'show the edit form for the failed record that has been clicked.
            'pass the RatingID of the clicked dataview row (e.RowIndex) to frmEditSingle
            Dim editFrm As New frmEditSingle(New clsApplicationProperties("Provider=Microsoft.Jet.Oledb.4.0;" & _
                                                                          "Data Source=" & System.Environment.GetFolderPath(System.Environment.SpecialFolder.ApplicationData) & "\VisRate\VisRate_GISMo.mdb"), _
                                             CInt(DirectCast(dgErrors.DataSource, DataView).Item(e.RowIndex).Item("RatingID")))

            ' The grid is not reloaded after the dialog closes. Edits show up only after Try Again
            ' reruns the upload and LoadResults.
            editFrm.ShowDialog()

        End If

    End Sub

    'Try Again button.  Allows the user to upload again, usually after
    'fixing the records with bad data.
    Private Sub btnTryAgain_Click(ByVal sender As System.Object, _
                                  ByVal e As System.EventArgs) Handles btnTryAgain.Click

        'Perform the upload once again, then show the results.
        'this basically just performs the same code as the initial upload.
        Dim UploadThread As New UploadDelegate(AddressOf UploadSurfaceConditions)
        Dim Cback As New AsyncCallback(AddressOf Me.EndUpload)
        Dim MyState As Object = UploadThread

        BeginUpload()
        ' The retry reuses the county, user name and password still held by the controls on the
        ' hidden first page.
        UploadThread.BeginInvoke(DirectCast(Me.cboCounty.SelectedItem, County).admin_ID, _
                                 Me.txtUserName.Text, _
                                 Me.txtPassword.Text, _
                                 Cback, _
                                 MyState)
    End Sub


#End Region 'Upload Handles

#Region "Complete Upload UI and Resets"

    'Summary:
    'cleans up the forms UI to show the completion of the upload process.  Basically, hides 
    'the results of the upload and asks the user to backup the local
    'ratings before completing the upload process.
    Private Sub btnResultsNext_Click(ByVal sender As System.Object, _
                                     ByVal e As System.EventArgs) Handles btnResultsNext.Click

        'hide the progress and result displays
        pnlProgress.Visible = False
        pnlResults.Visible = False

        'show the complete button and let the user click it when they're ready
        pnlComplete.Dock = DockStyle.Fill
        pnlComplete.Visible = True

    End Sub

    'Summary:
    'Finalizes the upload process.  Backs up the rating records to an XML file chosen by the user,
    'deletes all local surface condition ratings and resets the upload key in the properties table.
    Private Sub btnComplete_Click(ByVal sender As System.Object, _
                                  ByVal e As System.EventArgs) Handles btnComplete.Click

        '1. Have the user select a location to backup the current ratings.
        '   Ideally, the user should store the backup on a different disk than the one the
        '   VisRate database is stored on (external hard drive, second computer, flash drive, etc)
        Dim BackupData As DataSet = UploadData.GetAllRatingRecords()

        'The user selects a filename from a save dialog, then the data is backed up 
        'to that location. 
        Dim backupLoc As String
        Dim dlg As New SaveFileDialog
        dlg.Filter = "*.xml | *.XML"
        ' The local table is only cleared when the user picks a backup file. Cancelling the dialog
        ' leaves every rating in place.
        If dlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
            backupLoc = dlg.FileName
            'Save the backup as XML
            BackupData.WriteXml(backupLoc)

            '2. by backing up, we can now delete all records in the surfaceCondition table
            Dim cmd As OleDb.OleDbCommand = New OleDb.OleDbCommand( _
                "delete from surfaceCondition")
            cmd.Connection = New OleDb.OleDbConnection("Provider=Microsoft.Jet.Oledb.4.0;" & _
                                                       "Data Source=" & System.Environment.GetFolderPath(System.Environment.SpecialFolder.ApplicationData) & "\VisRate\VisRate_GISMo.mdb")
            cmd.CommandType = CommandType.Text
            Try
                cmd.Connection.Open()
                ' A failed delete is reported, and the upload key, the completion message and the
                ' close are left for another try.
                cmd.ExecuteNonQuery()
            Catch ex As Exception
                MessageBox.Show("Error deleting uploaded surface conditions.")
                Exit Sub
            Finally
                ' The connection is closed in Finally so step 3 can open the same connection again
                ' with the new CommandText.
                cmd.Connection.Close()
            End Try

            '3. reset the upload key in the properties table to null.
            'Each upload session needs a unique key; the key is generated when the upload
            'process needs it, so after the upload has finished it is set to null.
            cmd.CommandText = "update properties set UploadKey=null, uploadStarted=False"
            ' The same command and connection are reused with new SQL. This step runs only once the
            ' delete above succeeded.
            Try
                cmd.Connection.Open()
                cmd.ExecuteNonQuery()
            Catch ex As Exception
                MessageBox.Show("Error deleting upload key.")
            Finally
                cmd.Connection.Close()
            End Try

            '4. alert the user with a MessageBox that the upload is complete and close the form.
            MessageBox.Show("Upload process complete!", "Complete", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Me.Close()
        Else
            MessageBox.Show("Cannot complete the upload process without saving a backup of current surface conditions.", _
                            "Create Backup", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        End If

    End Sub

    ''' <summary>
    ''' This is Cancel on the first page. It closes the form without uploading anything.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, _
                              ByVal e As System.EventArgs) Handles Button2.Click

        'close form
        Me.Close()
    End Sub

    'close form
    Private Sub btnClose_Click(ByVal sender As System.Object, _
                               ByVal e As System.EventArgs) Handles btnClose.Click

        'close form
        Me.Close()
    End Sub
    
    'close form
    Private Sub Button1_Click(ByVal sender As System.Object, _
                              ByVal e As System.EventArgs) Handles Button1.Click
        'close form
        Me.Close()
    End Sub

#End Region 'Complete Upload UI and Resets

    ''' <summary>
    ''' The signature must match EndUpload, because EndUpload re-invokes itself through this
    ''' delegate.
    ''' </summary>
    Private Delegate Sub EndUploadDelegate(ByVal ar As IAsyncResult)
    ''' <summary>
    ''' The signature must match UploadSurfaceConditions, whose arguments are passed through
    ''' BeginInvoke.
    ''' </summary>
    Private Delegate Function UploadDelegate(ByVal id As Integer, ByVal userid As String, ByVal password As String) As Boolean

End Class 'frmUpload
