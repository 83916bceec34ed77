''' <summary>
''' Summary report whose header shows the run date and whose detail rows blank every zero-valued
''' box; IsPercentSummary only changes the units caption.
''' </summary>
Public Class FlexSummary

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

    Private Sub SetBlank(ByVal ctl As GrapeCity.ActiveReports.SectionReportModel.TextBox)
        ' Non-numeric text is left alone; CInt rounds before the comparison, so "0.4" is blanked
        ' while "0.6" becomes 1 and stays visible.
        If IsNumeric(ctl.Text) Then
            If CInt(ctl.Text) = 0 Then
                ctl.Text = ""
            End If
        End If

    End Sub

    Private Sub ReportHeader_BeforePrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles ReportHeader.BeforePrint
        ' Uses the current culture's short date format, read at the moment the header prints.
        Me.lblDate.Text = Now.ToShortDateString()
    End Sub

    Private Sub Detail_BeforePrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles Detail.BeforePrint

        ' Runs once for each detail row before it prints, so blanking is decided row by row.
        Me.SetBlank(txtA1)
        Me.SetBlank(txtA2)
        Me.SetBlank(txtA3)
        Me.SetBlank(txtl1)
        Me.SetBlank(txtl2)
        Me.SetBlank(txtl3)
        Me.SetBlank(txtp1)
        Me.SetBlank(txtp2)
        Me.SetBlank(txtp3)
        Me.SetBlank(txtt1)
        Me.SetBlank(txtt2)
        Me.SetBlank(txtt3)

    End Sub
End Class
