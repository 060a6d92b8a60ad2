<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormAbout
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Private mainMenu1 As System.Windows.Forms.MainMenu

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormAbout))
        Me.mainMenu1 = New System.Windows.Forms.MainMenu()
        Me.pbPayPal = New System.Windows.Forms.PictureBox()
        Me.MenuItemExit = New System.Windows.Forms.MenuItem()
        Me.Web = New System.Windows.Forms.Label()
        Me.lbVersion = New System.Windows.Forms.Label()
        Me.pbIcon = New System.Windows.Forms.PictureBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'mainMenu1
        '
        Me.mainMenu1.MenuItems.Add(Me.MenuItemExit)
        '
        'pbPayPal
        '
        Me.pbPayPal.Image = CType(resources.GetObject("pbPayPal.Image"), System.Drawing.Image)
        Me.pbPayPal.Location = New System.Drawing.Point(80, 222)
        Me.pbPayPal.Name = "pbPayPal"
        Me.pbPayPal.Size = New System.Drawing.Size(80, 41)
        Me.pbPayPal.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'MenuItemExit
        '
        Me.MenuItemExit.Text = "Exit"
        '
        'Web
        '
        Me.Web.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Web.Location = New System.Drawing.Point(0, 16)
        Me.Web.Name = "Web"
        Me.Web.Size = New System.Drawing.Size(240, 22)
        Me.Web.Text = "WebTV - For Windows Mobile"
        Me.Web.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lbVersion
        '
        Me.lbVersion.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lbVersion.Location = New System.Drawing.Point(73, 55)
        Me.lbVersion.Name = "lbVersion"
        Me.lbVersion.Size = New System.Drawing.Size(166, 22)
        Me.lbVersion.Text = "Version ..."
        '
        'pbIcon
        '
        Me.pbIcon.Image = CType(resources.GetObject("pbIcon.Image"), System.Drawing.Image)
        Me.pbIcon.Location = New System.Drawing.Point(12, 51)
        Me.pbIcon.Name = "pbIcon"
        Me.pbIcon.Size = New System.Drawing.Size(48, 48)
        Me.pbIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label1.Location = New System.Drawing.Point(73, 75)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(166, 22)
        Me.Label1.Text = "Copyright © PriveNo - 2009"
        '
        'FormAbout
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.pbIcon)
        Me.Controls.Add(Me.lbVersion)
        Me.Controls.Add(Me.Web)
        Me.Controls.Add(Me.pbPayPal)
        Me.Menu = Me.mainMenu1
        Me.Name = "FormAbout"
        Me.Text = "WebTV"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pbPayPal As System.Windows.Forms.PictureBox
    Friend WithEvents MenuItemExit As System.Windows.Forms.MenuItem
    Friend WithEvents Web As System.Windows.Forms.Label
    Friend WithEvents lbVersion As System.Windows.Forms.Label
    Friend WithEvents pbIcon As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
