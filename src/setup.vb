''' <summary>
''' Closing this window ends the entire process immediately through End.
''' </summary>
Public Class setup

    Private Sub setup_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        End
    End Sub
End Class
