''' <summary>
''' Settings: ani (the list slides), nex (seconds before a track's end to start the next) and
''' unc (the network folder shown at the root). speichern and speichern2 keep them at Exit.
''' </summary>
Public Class Form2

    Private Sub Form2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Sprache = 1 Then
            Text = "Settings"
            CheckBox1.Text = "Slide the lists"
            Label1.Text = "Next title, seconds before the end:"
            Label2.Text = "Network folder:"
        End If
        CheckBox1.Checked = ani
        NumericUpDown1.Value = nex
        TextBox1.Text = unc
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ani = CheckBox1.Checked
        nex = NumericUpDown1.Value
        unc = TextBox1.Text
        Close()
    End Sub
End Class
