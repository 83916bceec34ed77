' Builds and shows a rigid-pavement condition report from a local Jet database. On load it reads
' the surfacecondition rows flagged as rigid ratings, either as stored percentages or converted
' into quantities. It then turns every fetched rating into eight rows, one per distress type, each
' with Low, Med and High columns. That table feeds a FlexComplete report shown in Viewer1. An
' export button added to the viewer toolbar stays disabled until the viewer finishes loading, and
' it then opens ExportForm on the same report object kept in the report field.
Imports GrapeCity.ActiveReports.Design
Imports GrapeCity.ActiveReports.Export.Excel
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.ServiceModel
Public Class cndRigid
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set by the constructor and read only in the Load handler: true keeps the stored percentage
    ''' values, and false converts them to quantities in SQL.
    ''' </summary>
    Dim _isPercent As Boolean
    ''' <summary>
    ''' Kept after Load so that ExportDocument can hand the same report to the export dialog; it
    ''' stays Nothing if Load failed before creating it.
    ''' </summary>
    Dim report As FlexComplete

    ''' <summary>
    ''' The mode must be chosen here, before the form is shown, because the Load handler reads
    ''' _isPercent.
    ''' </summary>
    Public Sub New(ByVal IsPercent As Boolean)
        InitializeComponent()
        _isPercent = IsPercent
    End Sub
    ''' <summary>
    ''' Returns the SQL text for the chosen mode. Both branches produce the same column names, so
    ''' the loop in Load works for either. Both sort by road number, BMP, EMP and lane, which fixes
    ''' the order of the report rows.
    ''' </summary>
    Private Function SelectString(ByVal IsPercent As Boolean) As String
        If IsPercent Then
            Return "select Rater,Comments,psc,ratingid, roadnumber, roadname,bmp,emp,daterated,lane,cp1,cp2,cp3,pc1,pc2,pc3,jc1,jc2,jc3,fs1,fs2,fs3,pb1,pb2,pb3,rrv1,rrv2,rrv3,bu,w from surfacecondition where rigidratingflag=true order by roadnumber,bmp,emp,lane"
        Else
            ' Quantity mode uses the length term (EMP - BMP) * 460. The pc, cp and rrv columns
            ' become that length times their percentage. The jc, pb and fs columns become their
            ' percentage of a weighted base: 2.5 times the length, plus the pc1 amount, plus 2.5
            ' times the pc2 amount, plus 4 times the pc3 amount. Example: BMP 1.0 and EMP 1.5 give
            ' 230, and pc1 of 10 gives 23. With pc2 and pc3 at zero the base is 575 + 23 = 598, so
            ' jc1 of 50 gives 299. The bu and w columns pass through unchanged.
            Return "select Rater,Comments,psc,ratingid, roadnumber, roadname,bmp,emp,daterated,lane,round((([EMP]-[BMP]) * 460) * ([pc1] /  100)) as [pc1],round((([EMP]-[BMP]) * 460) * ([pc2] /  100)) as [pc2],round((([EMP]-[BMP]) * 460) * ([pc3] /  100)) as [pc3],round((jc1/100) * ((2.5 * (([EMP] - [BMP]) * 460)) + ((([EMP] - [BMP]) * 460) * ([pc1] / 100)) + (2.5 * ((([EMP] - [BMP]) * 460) * ([pc2] / 100))) + (4 * ((([EMP] - [BMP]) * 460) * ([pc3] / 100))))) as [jc1],round((jc2/100) * ((2.5 * (([EMP] - [BMP]) * 460)) + ((([EMP] - [BMP]) * 460) * ([pc1] / 100)) + (2.5 * ((([EMP] - [BMP]) * 460) * ([pc2] / 100))) + (4 * ((([EMP] - [BMP]) * 460) * ([pc3] / 100))))) as [jc2],round((jc3/100) * ((2.5 * (([EMP] - [BMP]) * 460)) + ((([EMP] - [BMP]) * 460) * ([pc1] / 100)) + (2.5 * ((([EMP] - [BMP]) * 460) * ([pc2] / 100))) + (4 * ((([EMP] - [BMP]) * 460) * ([pc3] / 100))))) as [jc3],round((pb1/100) * ((2.5 * (([EMP] - [BMP]) * 460)) + ((([EMP] - [BMP]) * 460) * ([pc1] / 100)) + (2.5 * ((([EMP] - [BMP]) * 460) * ([pc2] / 100))) + (4 * ((([EMP] - [BMP]) * 460) * ([pc3] / 100))))) as [pb1],round((pb2/100) * ((2.5 * (([EMP] - [BMP]) * 460)) + ((([EMP] - [BMP]) * 460) * ([pc1] / 100)) + (2.5 * ((([EMP] - [BMP]) * 460) * ([pc2] / 100))) + (4 * ((([EMP] - [BMP]) * 460) * ([pc3] / 100))))) as [pb2],round((pb3/100) * ((2.5 * (([EMP] - [BMP]) * 460)) + ((([EMP] - [BMP]) * 460) * ([pc1] / 100)) + (2.5 * ((([EMP] - [BMP]) * 460) * ([pc2] / 100))) + (4 * ((([EMP] - [BMP]) * 460) * ([pc3] / 100))))) as [pb3],round((fs1/100) * ((2.5 * (([EMP] - [BMP]) * 460)) + ((([EMP] - [BMP]) * 460) * ([pc1] / 100)) + (2.5 * ((([EMP] - [BMP]) * 460) * ([pc2] / 100))) + (4 * ((([EMP] - [BMP]) * 460) * ([pc3] / 100))))) as [fs1],round((fs2/100) * ((2.5 * (([EMP] - [BMP]) * 460)) + ((([EMP] - [BMP]) * 460) * ([pc1] / 100)) + (2.5 * ((([EMP] - [BMP]) * 460) * ([pc2] / 100))) + (4 * ((([EMP] - [BMP]) * 460) * ([pc3] / 100))))) as [fs2],round((fs3/100) * ((2.5 * (([EMP] - [BMP]) * 460)) + ((([EMP] - [BMP]) * 460) * ([pc1] / 100)) + (2.5 * ((([EMP] - [BMP]) * 460) * ([pc2] / 100))) + (4 * ((([EMP] - [BMP]) * 460) * ([pc3] / 100))))) as [fs3],round((([EMP]-[BMP]) * 460) * ([cp1] /  100)) as [cp1],round((([EMP]-[BMP]) * 460) * ([cp2] /  100)) as [cp2],round((([EMP]-[BMP]) * 460) * ([cp3] /  100)) as [cp3],round((([EMP]-[BMP]) * 460) * ([rrv1] /  100)) as [rrv1],round((([EMP]-[BMP]) * 460) * ([rrv2] /  100)) as [rrv2],round((([EMP]-[BMP]) * 460) * ([rrv3] /  100)) as [rrv3],bu,w from surfacecondition where rigidratingflag=true order by roadnumber,bmp,emp,lane"
        End If

    End Function
    Private Sub cndRigid_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim cmd As OleDbCommand
        Dim cn As OleDbConnection
        Dim dt As DataTable
        Dim dtFinal As DataTable
        Try
            ' The database file sits in a fixed subfolder of the current user's application data
            ' folder; if it is missing, the failure surfaces in the Catch below.
            cn = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + System.Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) + "\VisRate\VisRate_GISMo.mdb;Persist Security Info=False")

            cmd = New OleDbCommand
            cmd.Connection = cn

            cmd.CommandText = SelectString(_isPercent)

            cmd.CommandType = CommandType.Text

            Dim da As OleDbDataAdapter = New OleDbDataAdapter(cmd)

            dt = New DataTable
            ' Fill opens the closed connection itself and closes it again when done.
            da.Fill(dt)
            ' Output layout handed to the report: the identifying fields are repeated on every
            ' distress row, and DistressType, Low, Med and High are held as text.
            dtFinal = New DataTable
            Dim column As DataColumn = New DataColumn("RatingID", Type.GetType("System.Int32"))
            dtFinal.Columns.Add(column)
            column = New DataColumn("RoadNumber", Type.GetType("System.Int32"))
            dtFinal.Columns.Add(column)
            column = New DataColumn("RoadName", Type.GetType("System.String"))
            dtFinal.Columns.Add(column)
            column = New DataColumn("BMP", Type.GetType("System.Decimal"))
            dtFinal.Columns.Add(column)
            column = New DataColumn("EMP", Type.GetType("System.Decimal"))
            dtFinal.Columns.Add(column)
            column = New DataColumn("DateRated", Type.GetType("System.DateTime"))
            dtFinal.Columns.Add(column)
            column = New DataColumn("Lane", Type.GetType("System.String"))
            dtFinal.Columns.Add(column)
            column = New DataColumn("PSC", Type.GetType("System.Int32"))
            dtFinal.Columns.Add(column)
            column = New DataColumn("DistressType", Type.GetType("System.String"))
            dtFinal.Columns.Add(column)
            column = New DataColumn("Low", Type.GetType("System.String"))
            dtFinal.Columns.Add(column)
            column = New DataColumn("Med", Type.GetType("System.String"))
            dtFinal.Columns.Add(column)
            column = New DataColumn("High", Type.GetType("System.String"))
            dtFinal.Columns.Add(column)
            column = New DataColumn("Rater", Type.GetType("System.String"))
            dtFinal.Columns.Add(column)
            column = New DataColumn("Comments", Type.GetType("System.String"))
            dtFinal.Columns.Add(column)
            ' Each fetched rating produces eight output rows, j from 0 to 7, one per distress
            ' type, so 10 ratings yield 80 rows.
            For Each row As DataRow In dt.Rows
                For j As Integer = 0 To 7
                    Dim rFinal As DataRow = dtFinal.NewRow()
                    rFinal("RatingID") = row("ratingid")

                    rFinal("RoadNumber") = row("roadnumber")
                    rFinal("RoadName") = row("roadname")
                    rFinal("BMP") = row("bmp")
                    rFinal("EMP") = row("emp")
                    rFinal("DateRated") = row("daterated")
                    ' Keeps only the first two characters of the lane text. A lane value shorter
                    ' than two characters, including an empty one, raises an exception, which the
                    ' Catch below handles.
                    rFinal("Lane") = row("lane").ToString.Substring(0, 2)
                    rFinal("PSC") = row("PSC")
                    rFinal("Rater") = row("Rater")
                    rFinal("Comments") = row("Comments")

                    ' Maps each j to one distress family and copies that family's three severity
                    ' columns from the query into Low, Med and High.
                    Select Case j
                        Case 0
                            rFinal("DistressType") = "Cracking"
                            rFinal("Low") = row("pc1")
                            rFinal("Med") = row("pc2")
                            rFinal("High") = row("pc3")
                        Case 1
                            rFinal("DistressType") = "Joint & Crack Spalling"
                            rFinal("Low") = row("jc1")
                            rFinal("Med") = row("jc2")
                            rFinal("High") = row("jc3")
                        Case 2
                            rFinal("DistressType") = "Pumping & Blowing"
                            rFinal("Low") = row("pb1")
                            rFinal("Med") = row("pb2")
                            rFinal("High") = row("pb3")
                        Case 3
                            rFinal("DistressType") = "Faulting & Settlement"
                            rFinal("Low") = row("fs1")
                            rFinal("Med") = row("fs2")
                            rFinal("High") = row("fs3")
                        Case 4
                            rFinal("DistressType") = "Patching"
                            rFinal("Low") = row("cp1")
                            rFinal("Med") = row("cp2")
                            rFinal("High") = row("cp3")
                        Case 5
                            rFinal("DistressType") = "Ravelling"
                            rFinal("Low") = row("rrv1")
                            rFinal("Med") = row("rrv2")
                            rFinal("High") = row("rrv3")
                        ' Wear and Blow Ups each have a single value, placed in Low; Med and High
                        ' stay DBNull on these two rows.
                        Case 6
                            rFinal("DistressType") = "Wear"
                            rFinal("Low") = row("w")
                        Case 7
                            rFinal("DistressType") = "Blow Ups"
                            rFinal("Low") = row("bu")
                    End Select

                    dtFinal.Rows.Add(rFinal)
                Next
            Next
            ' The export button is inserted at toolbar index 1 and starts disabled. ToggleExport
            ' finds it by that same index, so the two must change together.
            Dim img As Icon = My.Resources.Export16x16
            Dim exportToolStripButton As New ToolStripButton()
            AddHandler exportToolStripButton.Click, AddressOf Me.ExportDocument
            exportToolStripButton.Image = img.ToBitmap()
            exportToolStripButton.Enabled = False
            exportToolStripButton.DisplayStyle = ToolStripItemDisplayStyle.Image
            exportToolStripButton.ToolTipText = "Export Report Document"
            Viewer1.Toolbar.ToolStrip.Items.Insert(1, exportToolStripButton)
            ' Once the viewer finishes loading, this handler decides whether export becomes
            ' available.
            AddHandler Viewer1.LoadCompleted, AddressOf Me.ToggleExport

            ' The mode flags and DataSource are set before Run. The viewer receives
            ' report.Document before Run starts, so it shows the document that Run produces.
            report = New FlexComplete
            report.IsPercentSummary = _isPercent
            report.IsRigidReport = True
            report.DataSource = dtFinal
            Viewer1.Document = report.Document
            report.Run(True)
        Catch ex As Exception
            ' Any failure while querying, building rows or running the report ends up here,
            ' leaving the viewer without this report.
            MessageBox.Show("Error creating report." & vbCrLf & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' Clears only the local references; the report field still reaches dtFinal through its
            ' DataSource.
            cmd = Nothing
            cn = Nothing
            dt = Nothing
            dtFinal = Nothing
        End Try
       
    End Sub
    ''' <summary>
    ''' Handler for Viewer1.LoadCompleted: enables the toolbar item at index 1 only when the viewer
    ''' holds a document.
    ''' </summary>
    Private Sub ToggleExport()
        Me.Viewer1.Toolbar.ToolStrip.Items(1).Enabled = Me.Viewer1.Document IsNot Nothing
    End Sub
    ''' <summary>
    ''' Handler for the export button's Click: opens ExportForm modally over this form, passing the
    ''' kept report and the viewer.
    ''' </summary>
    Private Sub ExportDocument()
        Dim exportForm As New ExportForm(DesignerReportType.Section, Me.report, Me.Viewer1)
        exportForm.ShowDialog(Me)
    End Sub
End Class
