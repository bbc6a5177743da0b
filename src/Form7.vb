Imports System.IO

''' <summary>
''' The list's font; OK saves it in "Font.ini" and lesenfonts applies it.
''' </summary>
Public Class Form7

    Private Sub Form7_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Sprache = 1 Then
            Text = "Font"
            Label1.Text = "Font:"
            Label2.Text = "Size:"
        End If
        For Each f As FontFamily In FontFamily.Families
            ComboBox1.Items.Add(f.Name)
        Next
        ComboBox1.SelectedItem = lx1.Font.Name
        ' Font.Size is a Single and Value is a Decimal, hence CDec; a size outside the control's
        ' Minimum and Maximum makes this assignment throw.
        NumericUpDown1.Value = CDec(lx1.Font.Size)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The name goes first and then the size, the order lesenfonts reads them in; the size is
        ' written as decimal text, which lesenfonts turns back into a number with CSng.
        Dim FileOut As StreamWriter = File.CreateText(apath() & "Font.ini")
        FileOut.WriteLine(ComboBox1.Text)
        FileOut.WriteLine(NumericUpDown1.Value)
        FileOut.Close()
        lesenfonts()
        Close()
    End Sub
End Class
