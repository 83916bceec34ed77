''' <summary>
''' Builds a GrapeCity ActiveReports section report that summarizes distresses. The caller sets
''' IsPercentSummary before printing to choose the unit caption. The header stamps the run date.
''' Each detail row blanks its zero-valued distress cells so only nonzero values print.
''' </summary>
Public Class RigidSummary

    Public Sub New()
        InitializeComponent()
    End Sub

#Region "Properties"

    Public WriteOnly Property IsPercentSummary() As Boolean
        Set(ByVal bValue As Boolean)
            ' The flag only changes the caption in lblInfo; nothing shown changes how the values
            ' themselves are computed.
            If bValue Then
                lblInfo.Text = "Distresses displayed in percents"
            Else
                lblInfo.Text = "Distresses displayed in rounded feet collected"
            End If
        End Set
    End Property

#End Region

#Region "Private Methods"

    Private Sub SetBlank(ByVal ctl As GrapeCity.ActiveReports.SectionReportModel.TextBox)
        ' The IsNumeric guard keeps CType from failing on blank or text cells, and CType rounds,
        ' so "0.4" becomes 0 and is blanked while "1.6" stays.
        If IsNumeric(ctl.Text) Then
            If CType(ctl.Text, Integer) = 0 Then
                ctl.Text = ""
            End If
        End If
    End Sub

#End Region

#Region "Event Handlers"

    Private Sub ReportHeader_BeforePrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles ReportHeader.BeforePrint
        ' Taken from the local clock when the header prints and formatted with the current
        ' culture's short date pattern.
        lblDate.Text = Now.ToShortDateString
    End Sub

    Private Sub Detail_BeforePrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles Detail.BeforePrint
        'txtPC1, txtPC2, txtPC3, txtJC1, txtJC2, txtJC3, txtPB1, txtPB2, txtPB3, txtFS1, txtFS2, txtFS3, txtCP1, txtCP2, txtCP3
        SetBlank(txtPC1)
        ' Runs once per detail row, so each of the fifteen cells is tested again for every record.
        SetBlank(txtPC2)
        SetBlank(txtPC3)
        SetBlank(txtJC1)
        SetBlank(txtJC2)
        SetBlank(txtJC3)
        SetBlank(txtPB1)
        SetBlank(txtPB2)
        SetBlank(txtPB3)
        SetBlank(txtFS1)
        SetBlank(txtFS2)
        SetBlank(txtFS3)
        SetBlank(txtCP1)
        SetBlank(txtCP2)
        SetBlank(txtCP3)
    End Sub

#End Region

End Class
