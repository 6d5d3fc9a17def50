''' <summary>
''' Maintenance menu. Its one screen is the database restore (F9010_RecoverDB), opened as a dialog.
''' </summary>
Public Class F9000_Maintenance

    Private Sub btnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack.Click
        Me.Close()
    End Sub

    Private Sub btnRecoverDB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRecoverDB.Click
        Using frm As New F9010_RecoverDB
            frm.ShowDialog()
        End Using
    End Sub

    Private Sub Form_Closing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Closing this screen brings the menu form back.
        F1000_Menu.Show()
    End Sub

    Private Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CC.SetForm(Me)
    End Sub

End Class
