Public Class about

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private Sub PowerButton1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PowerButton1.Click
        ' The form hides its control box, so this button is the only visible way to close it.
        Me.Close()
    End Sub

    Private Sub label10_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles label10.LinkClicked
        openLink(productOrderURL)
    End Sub

    ''' <summary>
    ''' These values replace the designer's placeholder texts on every load.
    ''' </summary>
    Private Sub about_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Joins the parts with dots, e.g. 2, 0 and 1305 give "2.0.1305".
        version.Text = VersionMajor & "." & VersionMinor & "." & VersionBuild
        licencedTo.Text = secureMe1.getUsername
        company.Text = secureMe1.getCompany
        AboutTitle.Text = UpdateID & ".5"
        aboutHead.Text = "About " & UpdateID & ".5"
        brief.Text = productBrief

    End Sub

    ''' <summary>
    ''' Opens a web address with the desktop's opener. Mono finds xdg-open for an address but then
    ''' reports its own failed first try, so there the opener is started by name.
    ''' </summary>
    Private Sub openLink(ByVal url As String)
        Try
            Diagnostics.Process.Start(url)
        Catch
            Diagnostics.Process.Start("xdg-open", url)
        End Try
    End Sub

    Private Sub label6_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles label6.LinkClicked
        openLink(productURL)
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' Fixed address, unlike the product links.
        openLink("http://www.7-zip.org")
    End Sub
End Class
