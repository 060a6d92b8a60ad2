' A form whose version label and exit-menu caption are set by callers; it closes from that menu,
' opens a PayPal page from its image, and sizes its images on load.
Imports System
Imports System.Drawing
Imports System.Windows.Forms

Public Class FormAbout

    Sub SetVersion(ByVal sStr As String)

        lbVersion.Text = sStr

    End Sub

    ''' <summary>
    ''' Only the exit menu item's caption takes this string.
    ''' </summary>
    Sub SetDlgMessages(ByVal sStr As String)

        MenuItemExit.Text = sStr

    End Sub

    Private Sub pbPayPal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbPayPal.Click
        System.Diagnostics.Process.Start("https://www.paypal.com/cgi-bin/webscr?cmd=_s-xclick&hosted_button_id=YOUR_BUTTON_ID", "")
    End Sub

    Private Sub MenuItemExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemExit.Click
        Me.Close()
    End Sub

    Private Sub FormAbout_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' At exactly 240 wide both images get half the other size, e.g. the icon is 48x48 rather
        ' than 96x96.
        If (Me.Width = 240) Then
            pbIcon.Size = New System.Drawing.Size(48, 48)
            pbPayPal.Size = New System.Drawing.Size(80, 41)
        Else
            pbIcon.Size = New System.Drawing.Size(96, 96)
            pbPayPal.Size = New System.Drawing.Size(160, 82)
        End If

    End Sub

End Class
