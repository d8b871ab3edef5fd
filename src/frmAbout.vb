Public Class frmAbout

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    Private Sub frmAbout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Both logos come from the GFX folder; if either file is missing, the constructor throws.
        pLogo1.Image = New Bitmap(Application.StartupPath & "/GFX/logo3.jpg")
        pLogo2.Image = New Bitmap(Application.StartupPath & "/GFX/logo.jpg")
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' Opens the link with the shell's default handler for the address; where the shell has
        ' none (Mono on Linux), with the desktop's xdg-open.
        Try
            Process.Start("http://www.studio.example/EE/")
        Catch ex As System.ComponentModel.Win32Exception
            Process.Start("xdg-open", "http://www.studio.example/EE/")
        End Try
    End Sub
End Class
