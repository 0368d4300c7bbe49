''' <summary>
''' Fills the dataset's Sessions table through its adapter when the form loads.
''' </summary>
Public Class Admin
    Private Sub Admin_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.SessionsTableAdapter.Fill(Me.DataSet1.Sessions)
    End Sub
End Class
