Public Class frmTenKey

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Public WriteOnly Property FieldToWrite() As String
        Set(ByVal Value As String)

        End Set
    End Property

    Private isValid As Boolean = True
    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        'Check the user input.  Must all be numeric
        isValid = True

        If Not IsNumeric(txtLen.Text) Then
            MessageBox.Show("The distress length must be numeric.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            isValid = False
        End If

        Try
            If isValid = True Then
                ' Exact type match only, so a form derived from frmFlex or frmRigid fails. With no
                ' MDI parent, GetType throws and also lands in the Catch.
                If Me.MdiParent.GetType Is GetType(frmFlex) OrElse Me.MdiParent.GetType Is GetType(frmRigid) Then

                Else
                    ' Thrown so other parents take the same failure message and close below.
                    Throw New Exception
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("Failed to write distress length.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Close()
            Exit Sub
        End Try
    End Sub

End Class
