''' <summary>
''' Closing this window shows the main window again, through its default instance.
''' </summary>
Public Class frmwinner
    Private Sub frmwinner_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        frmmain.Show()
    End Sub
End Class
