' Form whose link label and picture box both open the same fixed web address through the default
' handler when clicked; nothing else happens on this form.
Imports System
Imports System.Diagnostics

Public Class frmProgress
    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        System.Diagnostics.Process.Start("https://www.cylevia.net/")
    End Sub

    Private Sub PictureBox1_Click(sender As Object, e As EventArgs) Handles PictureBox1.Click
        System.Diagnostics.Process.Start("https://www.cylevia.net/")
    End Sub
End Class
