''' <summary>
''' Asked at the end of a road: rate the other direction (Yes, with the lanes chosen here) or the
''' road is finished (No).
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

    ' No close box: only Yes and No are answers. It is taken away here rather than in the designer
    ' because Mono, creating the window of a form without one, makes its client area a caption shorter.
    Private Sub frmClosing_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ControlBox = False
    End Sub

End Class
