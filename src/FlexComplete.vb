''' <summary>
''' Condition report of cndFlexible and cndRigid: one group per rating (road, mileposts, lane, date,
''' PSC, rater and comments) and one line per distress type with its Low, Med and High values.
''' </summary>
Public Class FlexComplete

    Public Sub New()
        InitializeComponent()
    End Sub

    Public WriteOnly Property IsPercentSummary() As Boolean
        Set(ByVal Value As Boolean)
            If Value Then
                Me.lblInfo.Text = "Distresses displayed in percents"
            Else
                Me.lblInfo.Text = "Distresses displayed in rounded feet collected"
            End If
        End Set
    End Property

    Public WriteOnly Property IsRigidReport() As Boolean
        Set(ByVal Value As Boolean)
            If Value Then
                Me.Label20.Text = "RIGID RATINGS - CONDITION"
            Else
                Me.Label20.Text = "FLEXIBLE RATINGS - CONDITION"
            End If
        End Set
    End Property

    Private Sub SetBlank(ByVal ctl As GrapeCity.ActiveReports.SectionReportModel.TextBox)
        If IsNumeric(ctl.Text) Then
            If CInt(ctl.Text) = 0 Then
                ctl.Text = ""
            End If
        End If
    End Sub

    Private Sub ReportHeader_BeforePrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles ReportHeader.BeforePrint
        Me.lblDate.Text = Now.ToShortDateString()
    End Sub

    Private Sub Detail_BeforePrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles Detail.BeforePrint
        Me.SetBlank(txtLow)
        Me.SetBlank(txtMed)
        Me.SetBlank(txtHigh)
    End Sub
End Class
