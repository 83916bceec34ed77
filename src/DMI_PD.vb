''' <summary>
''' Dialog that accepts a distance only when TextBox1 is numeric, then returns OK.
''' </summary>
Public Class DMI_PD

    Private Sub btnSet_Click(sender As System.Object, e As System.EventArgs) Handles btnSet.Click
        ' IsNumeric accepts any text Visual Basic can convert to a number, such as "12.5".
        If IsNumeric(TextBox1.Text) Then
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Else
            MessageBox.Show("Distance value must be numeric.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub
End Class
