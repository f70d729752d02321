''' <summary>
''' Shows TrackBar1's value as a percentage in lblKachestvo, once when the form loads and again on
''' each scroll of that trackbar.
''' </summary>
Public Class frmServise

    Private Sub TrackBar1_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub frmServise_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        lblKachestvo.Text = TrackBar1.Value & "%"
    End Sub

    Private Sub TrackBar1_Scroll_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar1.Scroll
        lblKachestvo.Text = TrackBar1.Value & "%"
    End Sub
End Class
