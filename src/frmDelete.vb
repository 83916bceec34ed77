''' <summary>
''' Dialog that deletes surfacecondition rows for one road or for all roads. DialogResult doubles as
''' the "ready to run" flag, and any value other than None closes the modal dialog when a handler
''' returns.
''' </summary>
Public Class frmDelete

    Private _props As clsApplicationProperties
    Private tip As ToolTip
    Public Sub New(ByVal ApplicationProperties As clsApplicationProperties)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _props = ApplicationProperties
    End Sub

    ''' <summary>
    ''' Marks a control yellow with a tooltip when invalid, or restores the window colour. An empty
    ''' message clears the tooltip text. The ToolTip is created on first use.
    ''' </summary>
    Private Sub SetControlValid(ByVal ctrl As Control, ByVal valid As Boolean, Optional ByVal message As String = "")
        If tip Is Nothing Then
            tip = New ToolTip
        End If
        If valid Then
            ctrl.BackColor = SystemColors.Window
        Else
            ctrl.BackColor = Color.Yellow
        End If
        tip.SetToolTip(ctrl, message)
    End Sub

    ''' <summary>
    ''' The road list is usable only when the single-road option is chosen.
    ''' </summary>
    Private Sub radRoad_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radRoad.CheckedChanged

        'Enables and Disables item selection based on which radio button is checked.
        If radRoad.Checked = True Then
            cboRoadNumber.Enabled = True
        Else
            cboRoadNumber.Enabled = False
        End If

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click

        ' Indicate current processing.
        Cursor = System.Windows.Forms.Cursors.AppStarting

        ' Remove any balloon tooltips.
        If Not tip Is Nothing Then tip.RemoveAll()

        ' Run appropriate SQL command to delete Rating information.
        Dim deleteCommand As New System.Data.OleDb.OleDbCommand
        deleteCommand.Connection = _props.Connect()
        ' Leaving the result at None keeps the dialog open, for example when no road is
        ' selected. It is set on the form once, at the end: Mono closes a modal form as soon as
        ' its DialogResult is set.
        Dim result As DialogResult = Windows.Forms.DialogResult.None
        If radAll.Checked = True Then
            ' Delete all rated road segments.
            deleteCommand.CommandText = "delete from surfacecondition"
            result = Windows.Forms.DialogResult.OK
        ElseIf radRoad.Checked Then
            ' Delete rated road segments for specified road.
            If cboRoadNumber.SelectedIndex <> -1 Then
                SetControlValid(cboRoadNumber, True)
                ' OleDb binds "?" placeholders by position, so the parameter name is ignored and
                ' the order of Add calls must match.
                deleteCommand.CommandText = "delete from surfacecondition where roadnumber = ?"
                ' The list items are zero-padded in Load, so Val turns "00042" back into 42.
                deleteCommand.Parameters.AddWithValue("@roadnumber", Val(cboRoadNumber.Text))
                result = Windows.Forms.DialogResult.OK
            Else
                SetControlValid(cboRoadNumber, False, "Select Road Number before continuing.")
            End If
        End If

        ' Are we ready to run the query?
        If result = Windows.Forms.DialogResult.OK Then

            ' Is there a pending upload?
            If UploadData.GetUploadKey() Is Nothing Then
                ' No, verify the request to delete.
                result = MessageBox.Show("Are you sure you want to delete?", "Info", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            Else
                ' Yes, warn before deleting data that hasn't been uploaded.
                result = MessageBox.Show("The Upload to Mobiltiy process has not been completed!  Only continue to delete if you are certain that ratings being deleted should not be uploaded to Mobility!  Do you want to continue?", _
                                               "Upload Not Finished", MessageBoxButtons.YesNo, MessageBoxIcon.Warning)
            End If

            ' What was the response to the verification message?
            If result = DialogResult.Yes Then
                ' Yes, set result flag for calling form.
                result = DialogResult.OK
            Else
                ' No, reset result flag.
                result = DialogResult.None
            End If

            ' Check dialog result flag again.
            If result = DialogResult.OK Then
                ' A Yes was turned into OK above so the caller sees OK. A No left None, which
                ' keeps the dialog open.
                Try

                    ' Write changes to database.
                    deleteCommand.Connection.Open()
                    ' The ratings are deleted before the upload key is cleared, so a failure
                    ' clearing the key comes after the rows are already gone.
                    deleteCommand.ExecuteNonQuery()

                    ' If we just deleted ratings with a pending upload, clear the UploadKey property.
                    If UploadData.GetUploadKey() IsNot Nothing Then
                        ' This has no WHERE clause, so it updates every row of properties. It uses
                        ' its own connection to the mdb under ApplicationData.
                        Dim updateProps As New System.Data.OleDb.OleDbCommand("update properties set UploadStarted=True,UploadKey=@key", New System.Data.OleDb.OleDbConnection("Provider=Microsoft.Jet.Oledb.4.0;Data Source=" & _
                                                                                                                                                            Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\VisRate\VisRate_GISMo.mdb"))
                        ' DBNull.Value writes a SQL NULL to UploadKey.
                        updateProps.Parameters.AddWithValue("@key", DBNull.Value)
                        Try
                            updateProps.Connection.Open()
                            updateProps.ExecuteNonQuery()
                        Catch ex As Exception
                            ' This replaces the original message. The outer Catch shows it under
                            ' "Error deleting ratings".
                            Throw New Exception("Error deleting upload key.")
                        Finally
                            updateProps.Connection.Close()
                        End Try

                    End If

                Catch ex As Exception
                    MessageBox.Show("Error deleting ratings:" & vbNewLine & vbNewLine & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Finally
                    deleteCommand.Connection.Close()
                End Try
            End If
        End If

        ' Reset cursor.
        Cursor = System.Windows.Forms.Cursors.Default
        DialogResult = result
    End Sub

    Private Sub frmDelete_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Populate dropdown with available road numbers.
        Dim pull As New System.Data.OleDb.OleDbCommand
        pull.Connection = _props.Connect()
        pull.CommandText = "select distinct roadnumber from surfacecondition order by roadnumber"
        Try
            pull.Connection.Open()
            Dim reader As System.Data.OleDb.OleDbDataReader
            reader = pull.ExecuteReader
            Do While reader.Read
                ' "00000" pads to five digits, so 42 is shown as "00042".
                cboRoadNumber.Items.Add(Format(reader.Item("roadnumber"), "00000"))
            Loop
            pull.Connection.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
            ' The message is shown first, then the exception leaves Load.
            Throw ex
        Finally
            pull.Connection.Close()
        End Try

    End Sub
End Class
