Imports System.IO

''' <summary>
''' Text and background colour; OK saves them in "Color.ini" and lesencolor applies them.
''' </summary>
Public Class Form6

    Private Sub Form6_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Sprache = 1 Then
            Text = "Color"
            Label1.Text = "Text colour:"
            Label2.Text = "Background colour:"
        End If
        ' Only colours with IsSystemColor False are offered, so the lists hold names such as Red
        ' or Navy, which Color.FromName in lesencolor turns back into the same colour.
        For Each n As String In [Enum].GetNames(GetType(KnownColor))
            If Color.FromName(n).IsSystemColor = False Then
                ComboBox1.Items.Add(n)
                ComboBox2.Items.Add(n)
            End If
        Next
        ComboBox1.SelectedItem = lx1.ForeColor.Name
        ComboBox2.SelectedItem = lx1.BackColor.Name
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The text colour goes on the first line and the background on the second, the order
        ' lesencolor reads them in; File.CreateText replaces any earlier file, and lesencolor then
        ' repaints at once.
        Dim FileOut As StreamWriter = File.CreateText(apath() & "Color.ini")
        FileOut.WriteLine(ComboBox1.Text)
        FileOut.WriteLine(ComboBox2.Text)
        FileOut.Close()
        lesencolor()
        Close()
    End Sub
End Class
