''' <summary>
''' Edits one rating, for example one that failed to upload. Save writes it back through
''' clsEditSegmentData; Cancel closes without writing.
''' </summary>
Public Class frmEditSingle

    Private props As clsApplicationProperties
    Private segData As clsEditSegmentData

    Public Sub New(ByVal ApplicationProperties As clsApplicationProperties, ByVal RatingID As Integer)
        InitializeComponent()
        props = ApplicationProperties
        segData = New clsEditSegmentData(RatingID)
        dgRating.DataSource = segData.DataSet.Tables(clsEditSegmentData.TableIndex.SurfaceConditions)
        dgRating.Columns("RatingID").ReadOnly = True
    End Sub

    Private Sub btnSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.Click
        dgRating.EndEdit()
        BindingContext(dgRating.DataSource).EndCurrentEdit()
        segData.Save()
        Me.DialogResult = DialogResult.OK
    End Sub

End Class
