''' <summary>
''' Records in Getauscht1 and Getauscht2 that an entry has been selected in each of the two lists;
''' clearing a selection never resets either flag.
''' </summary>
Public Class TauschDialog

    Private Sub ListBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox1.SelectedIndexChanged
        If ListBox1.SelectedIndex >= 0 Then Getauscht1 = True
    End Sub

    Private Sub ListBox2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox2.SelectedIndexChanged
        If ListBox2.SelectedIndex >= 0 Then Getauscht2 = True
    End Sub

End Class
