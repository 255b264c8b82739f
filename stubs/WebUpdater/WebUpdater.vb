' Stand-in for the web update module (WebUpdater.exe) that the Updates button starts. The real
' module and the update server it asks can't be had here, so this window only says so.
Imports System.Windows.Forms

Public Class WebUpdater
    Inherits Form

    Public Sub New()
        Text = "Web Update"
        ClientSize = New Drawing.Size(320, 110)
        Dim message As New Label
        message.Text = "This window stands in for the web update module. No update server can be reached here."
        message.SetBounds(12, 12, 296, 48)
        Dim closeButton As New Button
        closeButton.Text = "Close"
        closeButton.SetBounds(232, 72, 76, 26)
        AddHandler closeButton.Click, AddressOf closeButton_Click
        Controls.Add(message)
        Controls.Add(closeButton)
    End Sub

    Private Sub closeButton_Click(ByVal sender As Object, ByVal e As EventArgs)
        Close()
    End Sub

    Public Shared Sub Main()
        Application.Run(New WebUpdater)
    End Sub

End Class
