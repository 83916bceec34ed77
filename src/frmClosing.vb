''' <summary>
''' Asked at the end of a road: rate the other direction (Yes, with the lanes chosen here), the
''' road is finished (No), or stay on the current segment (Cancel).
''' </summary>
Public Class frmClosing

    Public Sub New(ByVal RoadInfo As clsRoadInfo)
        InitializeComponent()
        lblQuestion.Text = "Road number " & Format(RoadInfo.RoadNumber, "00000") & " is rated in this direction. Rate the other direction?"
        Dim lanes As DataTable = RoadInfo.Data.ApplicationProperties.LaneTypes
        For i As Integer = 0 To lanes.Rows.Count - 1
            cboLane.Items.Add(lanes.Rows(i)("lanecode") & " - " & lanes.Rows(i)("description"))
        Next
    End Sub

    ''' <summary>
    ''' The lanes chosen for the other direction, as "lanecode - description".
    ''' </summary>
    Public ReadOnly Property Lanes() As String
        Get
            Return CStr(cboLane.SelectedItem)
        End Get
    End Property

    Private Sub btnYes_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnYes.Click
        If cboLane.SelectedIndex = -1 Then
            MessageBox.Show("Choose the lanes to rate in the other direction.", "Lanes", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        Me.DialogResult = DialogResult.Yes
    End Sub

End Class
