<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WebTV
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(WebTV))
        Me.mainMenu1 = New System.Windows.Forms.MainMenu()
        Me.MenuItemExitMain = New System.Windows.Forms.MenuItem()
        Me.MenuItemMenu = New System.Windows.Forms.MenuItem()
        Me.MenuItem3 = New System.Windows.Forms.MenuItem()
        Me.MenuItemAbout = New System.Windows.Forms.MenuItem()
        Me.MenuItem6 = New System.Windows.Forms.MenuItem()
        Me.MenuItemViewLargeIcon = New System.Windows.Forms.MenuItem()
        Me.MenuItemViewSmallIcon = New System.Windows.Forms.MenuItem()
        Me.MenuItemViewDetails = New System.Windows.Forms.MenuItem()
        Me.lvTVTab2 = New System.Windows.Forms.ListView()
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader6 = New System.Windows.Forms.ColumnHeader()
        Me.imgListLarge = New System.Windows.Forms.ImageList()
        Me.imgListSmall = New System.Windows.Forms.ImageList()
        Me.Timer1 = New System.Windows.Forms.Timer()
        Me.tbControl = New System.Windows.Forms.TabControl()
        Me.Page1 = New System.Windows.Forms.TabPage()
        Me.lbShowDateTab1 = New System.Windows.Forms.Label()
        Me.dtShowDateTab1 = New System.Windows.Forms.DateTimePicker()
        Me.lvTVTab1 = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader()
        Me.Page2 = New System.Windows.Forms.TabPage()
        Me.Page3 = New System.Windows.Forms.TabPage()
        Me.lvTVTab3 = New System.Windows.Forms.ListView()
        Me.ColumnHeader7 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader8 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader9 = New System.Windows.Forms.ColumnHeader()
        Me.Page4 = New System.Windows.Forms.TabPage()
        Me.lvTVTab4 = New System.Windows.Forms.ListView()
        Me.ColumnHeader10 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader11 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader12 = New System.Windows.Forms.ColumnHeader()
        Me.Page5 = New System.Windows.Forms.TabPage()
        Me.lvTVTab5 = New System.Windows.Forms.ListView()
        Me.ColumnHeader13 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader14 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader15 = New System.Windows.Forms.ColumnHeader()
        Me.PageSetup = New System.Windows.Forms.TabPage()
        Me.lbSetupChannelOrganize = New System.Windows.Forms.Label()
        Me.lbSetupAddDTPicker1 = New System.Windows.Forms.Label()
        Me.cbSetupAddDTPicker1 = New System.Windows.Forms.CheckBox()
        Me.tbSetupTabName = New System.Windows.Forms.TextBox()
        Me.cbSetupTabName = New System.Windows.Forms.ComboBox()
        Me.lbSetupNbTabs = New System.Windows.Forms.Label()
        Me.btSetupChannels = New System.Windows.Forms.Button()
        Me.cbSetupPlayer = New System.Windows.Forms.ComboBox()
        Me.cbSetupLang = New System.Windows.Forms.ComboBox()
        Me.lbSetupLang = New System.Windows.Forms.Label()
        Me.lbSetupPlayer = New System.Windows.Forms.Label()
        Me.NumericUpDown1 = New System.Windows.Forms.NumericUpDown()
        Me.lbSetupTabNames = New System.Windows.Forms.Label()
        Me.ContextMenuPlayer = New System.Windows.Forms.ContextMenu()
        Me.MenuItem1 = New System.Windows.Forms.MenuItem()
        Me.MenuItem2 = New System.Windows.Forms.MenuItem()
        Me.tbControl.SuspendLayout()
        Me.Page1.SuspendLayout()
        Me.Page2.SuspendLayout()
        Me.Page3.SuspendLayout()
        Me.Page4.SuspendLayout()
        Me.Page5.SuspendLayout()
        Me.PageSetup.SuspendLayout()
        Me.SuspendLayout()
        '
        'mainMenu1
        '
        Me.mainMenu1.MenuItems.Add(Me.MenuItemExitMain)
        Me.mainMenu1.MenuItems.Add(Me.MenuItemMenu)
        '
        'MenuItemExitMain
        '
        Me.MenuItemExitMain.Text = "Exit"
        '
        'MenuItemMenu
        '
        Me.MenuItemMenu.MenuItems.Add(Me.MenuItem3)
        Me.MenuItemMenu.MenuItems.Add(Me.MenuItemAbout)
        Me.MenuItemMenu.MenuItems.Add(Me.MenuItem6)
        Me.MenuItemMenu.MenuItems.Add(Me.MenuItemViewLargeIcon)
        Me.MenuItemMenu.MenuItems.Add(Me.MenuItemViewSmallIcon)
        Me.MenuItemMenu.MenuItems.Add(Me.MenuItemViewDetails)
        Me.MenuItemMenu.Text = "Menu"
        '
        'MenuItem3
        '
        Me.MenuItem3.Text = "-"
        '
        'MenuItemAbout
        '
        Me.MenuItemAbout.Text = "About ..."
        '
        'MenuItem6
        '
        Me.MenuItem6.Text = "-"
        '
        'MenuItemViewLargeIcon
        '
        Me.MenuItemViewLargeIcon.Text = "Large Icon"
        '
        'MenuItemViewSmallIcon
        '
        Me.MenuItemViewSmallIcon.Text = "Small Icon"
        '
        'MenuItemViewDetails
        '
        Me.MenuItemViewDetails.Text = "Details"
        '
        'lvTVTab2
        '
        Me.lvTVTab2.Columns.Add(Me.ColumnHeader4)
        Me.lvTVTab2.Columns.Add(Me.ColumnHeader5)
        Me.lvTVTab2.Columns.Add(Me.ColumnHeader6)
        Me.lvTVTab2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvTVTab2.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lvTVTab2.FullRowSelect = True
        Me.lvTVTab2.LargeImageList = Me.imgListLarge
        Me.lvTVTab2.Location = New System.Drawing.Point(0, 0)
        Me.lvTVTab2.Name = "lvTVTab2"
        Me.lvTVTab2.Size = New System.Drawing.Size(232, 239)
        Me.lvTVTab2.SmallImageList = Me.imgListSmall
        Me.lvTVTab2.TabIndex = 0
        Me.lvTVTab2.View = System.Windows.Forms.View.List
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "ColumnHeader"
        Me.ColumnHeader4.Width = 90
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "ColumnHeader"
        Me.ColumnHeader5.Width = 76
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "ColumnHeader"
        Me.ColumnHeader6.Width = 54
        '
        'imgListLarge
        '
        Me.imgListLarge.Images.Clear()
        Me.imgListLarge.Images.Add(CType(resources.GetObject("resource"), System.Drawing.Image))
        '
        'imgListSmall
        '
        Me.imgListSmall.ImageSize = New System.Drawing.Size(16, 16)
        '
        'Timer1
        '
        Me.Timer1.Interval = 10000
        '
        'tbControl
        '
        Me.tbControl.Controls.Add(Me.Page1)
        Me.tbControl.Controls.Add(Me.Page2)
        Me.tbControl.Controls.Add(Me.Page3)
        Me.tbControl.Controls.Add(Me.Page4)
        Me.tbControl.Controls.Add(Me.Page5)
        Me.tbControl.Controls.Add(Me.PageSetup)
        Me.tbControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbControl.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.tbControl.Location = New System.Drawing.Point(0, 0)
        Me.tbControl.Name = "tbControl"
        Me.tbControl.SelectedIndex = 0
        Me.tbControl.Size = New System.Drawing.Size(240, 266)
        Me.tbControl.TabIndex = 6
        '
        'Page1
        '
        Me.Page1.Controls.Add(Me.lbShowDateTab1)
        Me.Page1.Controls.Add(Me.dtShowDateTab1)
        Me.Page1.Controls.Add(Me.lvTVTab1)
        Me.Page1.Location = New System.Drawing.Point(0, 0)
        Me.Page1.Name = "Page1"
        Me.Page1.Size = New System.Drawing.Size(240, 241)
        '
        'lbShowDateTab1
        '
        Me.lbShowDateTab1.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lbShowDateTab1.Location = New System.Drawing.Point(6, 4)
        Me.lbShowDateTab1.Name = "lbShowDateTab1"
        Me.lbShowDateTab1.Size = New System.Drawing.Size(48, 15)
        Me.lbShowDateTab1.Text = "Date"
        '
        'dtShowDateTab1
        '
        Me.dtShowDateTab1.CustomFormat = ""
        Me.dtShowDateTab1.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.dtShowDateTab1.Location = New System.Drawing.Point(57, 1)
        Me.dtShowDateTab1.MaxDate = New Date(2009, 3, 9, 0, 0, 0, 0)
        Me.dtShowDateTab1.MinDate = New Date(2000, 1, 1, 0, 0, 0, 0)
        Me.dtShowDateTab1.Name = "dtShowDateTab1"
        Me.dtShowDateTab1.Size = New System.Drawing.Size(181, 20)
        Me.dtShowDateTab1.TabIndex = 2
        Me.dtShowDateTab1.Value = New Date(2009, 3, 9, 0, 0, 0, 0)
        '
        'lvTVTab1
        '
        Me.lvTVTab1.Columns.Add(Me.ColumnHeader1)
        Me.lvTVTab1.Columns.Add(Me.ColumnHeader2)
        Me.lvTVTab1.Columns.Add(Me.ColumnHeader3)
        Me.lvTVTab1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lvTVTab1.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lvTVTab1.FullRowSelect = True
        Me.lvTVTab1.LargeImageList = Me.imgListLarge
        Me.lvTVTab1.Location = New System.Drawing.Point(0, 20)
        Me.lvTVTab1.Name = "lvTVTab1"
        Me.lvTVTab1.Size = New System.Drawing.Size(240, 221)
        Me.lvTVTab1.SmallImageList = Me.imgListSmall
        Me.lvTVTab1.TabIndex = 1
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "ColumnHeader"
        Me.ColumnHeader1.Width = 90
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "ColumnHeader"
        Me.ColumnHeader2.Width = 76
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "ColumnHeader"
        Me.ColumnHeader3.Width = 54
        '
        'Page2
        '
        Me.Page2.Controls.Add(Me.lvTVTab2)
        Me.Page2.Location = New System.Drawing.Point(0, 0)
        Me.Page2.Name = "Page2"
        Me.Page2.Size = New System.Drawing.Size(232, 239)
        '
        'Page3
        '
        Me.Page3.Controls.Add(Me.lvTVTab3)
        Me.Page3.Location = New System.Drawing.Point(0, 0)
        Me.Page3.Name = "Page3"
        Me.Page3.Size = New System.Drawing.Size(232, 239)
        '
        'lvTVTab3
        '
        Me.lvTVTab3.Columns.Add(Me.ColumnHeader7)
        Me.lvTVTab3.Columns.Add(Me.ColumnHeader8)
        Me.lvTVTab3.Columns.Add(Me.ColumnHeader9)
        Me.lvTVTab3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvTVTab3.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lvTVTab3.FullRowSelect = True
        Me.lvTVTab3.LargeImageList = Me.imgListLarge
        Me.lvTVTab3.Location = New System.Drawing.Point(0, 0)
        Me.lvTVTab3.Name = "lvTVTab3"
        Me.lvTVTab3.Size = New System.Drawing.Size(232, 239)
        Me.lvTVTab3.SmallImageList = Me.imgListSmall
        Me.lvTVTab3.TabIndex = 1
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "ColumnHeader"
        Me.ColumnHeader7.Width = 90
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "ColumnHeader"
        Me.ColumnHeader8.Width = 76
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "ColumnHeader"
        Me.ColumnHeader9.Width = 54
        '
        'Page4
        '
        Me.Page4.Controls.Add(Me.lvTVTab4)
        Me.Page4.Location = New System.Drawing.Point(0, 0)
        Me.Page4.Name = "Page4"
        Me.Page4.Size = New System.Drawing.Size(232, 239)
        '
        'lvTVTab4
        '
        Me.lvTVTab4.Columns.Add(Me.ColumnHeader10)
        Me.lvTVTab4.Columns.Add(Me.ColumnHeader11)
        Me.lvTVTab4.Columns.Add(Me.ColumnHeader12)
        Me.lvTVTab4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvTVTab4.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lvTVTab4.FullRowSelect = True
        Me.lvTVTab4.LargeImageList = Me.imgListLarge
        Me.lvTVTab4.Location = New System.Drawing.Point(0, 0)
        Me.lvTVTab4.Name = "lvTVTab4"
        Me.lvTVTab4.Size = New System.Drawing.Size(232, 239)
        Me.lvTVTab4.SmallImageList = Me.imgListSmall
        Me.lvTVTab4.TabIndex = 2
        Me.lvTVTab4.View = System.Windows.Forms.View.SmallIcon
        '
        'ColumnHeader10
        '
        Me.ColumnHeader10.Text = "ColumnHeader"
        Me.ColumnHeader10.Width = 90
        '
        'ColumnHeader11
        '
        Me.ColumnHeader11.Text = "ColumnHeader"
        Me.ColumnHeader11.Width = 76
        '
        'ColumnHeader12
        '
        Me.ColumnHeader12.Text = "ColumnHeader"
        Me.ColumnHeader12.Width = 54
        '
        'Page5
        '
        Me.Page5.Controls.Add(Me.lvTVTab5)
        Me.Page5.Location = New System.Drawing.Point(0, 0)
        Me.Page5.Name = "Page5"
        Me.Page5.Size = New System.Drawing.Size(240, 241)
        '
        'lvTVTab5
        '
        Me.lvTVTab5.Columns.Add(Me.ColumnHeader13)
        Me.lvTVTab5.Columns.Add(Me.ColumnHeader14)
        Me.lvTVTab5.Columns.Add(Me.ColumnHeader15)
        Me.lvTVTab5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvTVTab5.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lvTVTab5.FullRowSelect = True
        Me.lvTVTab5.LargeImageList = Me.imgListLarge
        Me.lvTVTab5.Location = New System.Drawing.Point(0, 0)
        Me.lvTVTab5.Name = "lvTVTab5"
        Me.lvTVTab5.Size = New System.Drawing.Size(240, 241)
        Me.lvTVTab5.SmallImageList = Me.imgListSmall
        Me.lvTVTab5.TabIndex = 3
        '
        'ColumnHeader13
        '
        Me.ColumnHeader13.Text = "ColumnHeader"
        Me.ColumnHeader13.Width = 90
        '
        'ColumnHeader14
        '
        Me.ColumnHeader14.Text = "ColumnHeader"
        Me.ColumnHeader14.Width = 76
        '
        'ColumnHeader15
        '
        Me.ColumnHeader15.Text = "ColumnHeader"
        Me.ColumnHeader15.Width = 54
        '
        'PageSetup
        '
        Me.PageSetup.Controls.Add(Me.lbSetupChannelOrganize)
        Me.PageSetup.Controls.Add(Me.lbSetupAddDTPicker1)
        Me.PageSetup.Controls.Add(Me.cbSetupAddDTPicker1)
        Me.PageSetup.Controls.Add(Me.tbSetupTabName)
        Me.PageSetup.Controls.Add(Me.cbSetupTabName)
        Me.PageSetup.Controls.Add(Me.lbSetupNbTabs)
        Me.PageSetup.Controls.Add(Me.btSetupChannels)
        Me.PageSetup.Controls.Add(Me.cbSetupPlayer)
        Me.PageSetup.Controls.Add(Me.cbSetupLang)
        Me.PageSetup.Controls.Add(Me.lbSetupLang)
        Me.PageSetup.Controls.Add(Me.lbSetupPlayer)
        Me.PageSetup.Controls.Add(Me.NumericUpDown1)
        Me.PageSetup.Controls.Add(Me.lbSetupTabNames)
        Me.PageSetup.Location = New System.Drawing.Point(0, 0)
        Me.PageSetup.Name = "PageSetup"
        Me.PageSetup.Size = New System.Drawing.Size(240, 241)
        Me.PageSetup.Text = "Setup"
        '
        'lbSetupChannelOrganize
        '
        Me.lbSetupChannelOrganize.Location = New System.Drawing.Point(1, 126)
        Me.lbSetupChannelOrganize.Name = "lbSetupChannelOrganize"
        Me.lbSetupChannelOrganize.Size = New System.Drawing.Size(145, 20)
        Me.lbSetupChannelOrganize.Text = "Channels Organisation"
        '
        'lbSetupAddDTPicker1
        '
        Me.lbSetupAddDTPicker1.Location = New System.Drawing.Point(1, 99)
        Me.lbSetupAddDTPicker1.Name = "lbSetupAddDTPicker1"
        Me.lbSetupAddDTPicker1.Size = New System.Drawing.Size(207, 20)
        Me.lbSetupAddDTPicker1.Text = "Date Selector / Tab1"
        '
        'cbSetupAddDTPicker1
        '
        Me.cbSetupAddDTPicker1.Location = New System.Drawing.Point(214, 99)
        Me.cbSetupAddDTPicker1.Name = "cbSetupAddDTPicker1"
        Me.cbSetupAddDTPicker1.Size = New System.Drawing.Size(24, 20)
        Me.cbSetupAddDTPicker1.TabIndex = 84
        '
        'tbSetupTabName
        '
        Me.tbSetupTabName.Location = New System.Drawing.Point(179, 73)
        Me.tbSetupTabName.Name = "tbSetupTabName"
        Me.tbSetupTabName.Size = New System.Drawing.Size(59, 21)
        Me.tbSetupTabName.TabIndex = 83
        '
        'cbSetupTabName
        '
        Me.cbSetupTabName.Location = New System.Drawing.Point(148, 74)
        Me.cbSetupTabName.Name = "cbSetupTabName"
        Me.cbSetupTabName.Size = New System.Drawing.Size(30, 22)
        Me.cbSetupTabName.TabIndex = 80
        '
        'lbSetupNbTabs
        '
        Me.lbSetupNbTabs.Location = New System.Drawing.Point(1, 51)
        Me.lbSetupNbTabs.Name = "lbSetupNbTabs"
        Me.lbSetupNbTabs.Size = New System.Drawing.Size(140, 20)
        Me.lbSetupNbTabs.Text = "Tabs Number"
        Me.lbSetupNbTabs.Visible = False
        '
        'btSetupChannels
        '
        Me.btSetupChannels.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.btSetupChannels.Location = New System.Drawing.Point(148, 125)
        Me.btSetupChannels.Name = "btSetupChannels"
        Me.btSetupChannels.Size = New System.Drawing.Size(90, 22)
        Me.btSetupChannels.TabIndex = 74
        Me.btSetupChannels.Text = "Channels ..."
        '
        'cbSetupPlayer
        '
        Me.cbSetupPlayer.Location = New System.Drawing.Point(122, 24)
        Me.cbSetupPlayer.Name = "cbSetupPlayer"
        Me.cbSetupPlayer.Size = New System.Drawing.Size(116, 22)
        Me.cbSetupPlayer.TabIndex = 53
        '
        'cbSetupLang
        '
        Me.cbSetupLang.Location = New System.Drawing.Point(122, 1)
        Me.cbSetupLang.Name = "cbSetupLang"
        Me.cbSetupLang.Size = New System.Drawing.Size(116, 22)
        Me.cbSetupLang.TabIndex = 52
        '
        'lbSetupLang
        '
        Me.lbSetupLang.Location = New System.Drawing.Point(1, 2)
        Me.lbSetupLang.Name = "lbSetupLang"
        Me.lbSetupLang.Size = New System.Drawing.Size(120, 20)
        Me.lbSetupLang.Text = "Language"
        '
        'lbSetupPlayer
        '
        Me.lbSetupPlayer.Location = New System.Drawing.Point(1, 23)
        Me.lbSetupPlayer.Name = "lbSetupPlayer"
        Me.lbSetupPlayer.Size = New System.Drawing.Size(121, 20)
        Me.lbSetupPlayer.Text = "Player"
        '
        'NumericUpDown1
        '
        Me.NumericUpDown1.AutoValidate = System.Windows.Forms.AutoValidate.EnablePreventFocusChange
        Me.NumericUpDown1.Location = New System.Drawing.Point(148, 49)
        Me.NumericUpDown1.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.NumericUpDown1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown1.Name = "NumericUpDown1"
        Me.NumericUpDown1.Size = New System.Drawing.Size(90, 22)
        Me.NumericUpDown1.TabIndex = 79
        Me.NumericUpDown1.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown1.Visible = False
        '
        'lbSetupTabNames
        '
        Me.lbSetupTabNames.Location = New System.Drawing.Point(1, 74)
        Me.lbSetupTabNames.Name = "lbSetupTabNames"
        Me.lbSetupTabNames.Size = New System.Drawing.Size(145, 20)
        Me.lbSetupTabNames.Text = "Tabs Name"
        '
        'ContextMenuPlayer
        '
        Me.ContextMenuPlayer.MenuItems.Add(Me.MenuItem1)
        Me.ContextMenuPlayer.MenuItems.Add(Me.MenuItem2)
        '
        'MenuItem1
        '
        Me.MenuItem1.Text = "-"
        '
        'MenuItem2
        '
        Me.MenuItem2.Text = "a"
        '
        'WebTV
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 266)
        Me.Controls.Add(Me.tbControl)
        Me.KeyPreview = True
        Me.Menu = Me.mainMenu1
        Me.Name = "WebTV"
        Me.Text = "WebTV"
        Me.tbControl.ResumeLayout(False)
        Me.Page1.ResumeLayout(False)
        Me.Page2.ResumeLayout(False)
        Me.Page3.ResumeLayout(False)
        Me.Page4.ResumeLayout(False)
        Me.Page5.ResumeLayout(False)
        Me.PageSetup.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lvTVTab2 As System.Windows.Forms.ListView
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents MenuItemExitMain As System.Windows.Forms.MenuItem
    Friend WithEvents tbControl As System.Windows.Forms.TabControl
    Friend WithEvents Page2 As System.Windows.Forms.TabPage
    Friend WithEvents Page1 As System.Windows.Forms.TabPage
    Friend WithEvents lvTVTab1 As System.Windows.Forms.ListView
    Friend WithEvents PageSetup As System.Windows.Forms.TabPage
    Friend WithEvents imgListLarge As System.Windows.Forms.ImageList
    Friend WithEvents MenuItemMenu As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemAbout As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents Page3 As System.Windows.Forms.TabPage
    Friend WithEvents Page4 As System.Windows.Forms.TabPage
    Friend WithEvents Page5 As System.Windows.Forms.TabPage
    Friend WithEvents lvTVTab3 As System.Windows.Forms.ListView
    Friend WithEvents lvTVTab4 As System.Windows.Forms.ListView
    Friend WithEvents lvTVTab5 As System.Windows.Forms.ListView
    Friend WithEvents imgListSmall As System.Windows.Forms.ImageList
    Friend WithEvents cbSetupPlayer As System.Windows.Forms.ComboBox
    Friend WithEvents cbSetupLang As System.Windows.Forms.ComboBox
    Friend WithEvents lbSetupLang As System.Windows.Forms.Label
    Friend WithEvents lbSetupPlayer As System.Windows.Forms.Label
    Friend WithEvents lbShowDateTab1 As System.Windows.Forms.Label
    Friend WithEvents dtShowDateTab1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents btSetupChannels As System.Windows.Forms.Button
    Friend WithEvents lbSetupNbTabs As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents tbSetupTabName As System.Windows.Forms.TextBox
    Friend WithEvents cbSetupTabName As System.Windows.Forms.ComboBox
    Friend WithEvents lbSetupTabNames As System.Windows.Forms.Label
    Friend WithEvents lbSetupChannelOrganize As System.Windows.Forms.Label
    Friend WithEvents lbSetupAddDTPicker1 As System.Windows.Forms.Label
    Friend WithEvents cbSetupAddDTPicker1 As System.Windows.Forms.CheckBox
    Friend WithEvents MenuItemViewLargeIcon As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemViewSmallIcon As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemViewDetails As System.Windows.Forms.MenuItem
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader9 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader10 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader11 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader12 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader13 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader14 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader15 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ContextMenuPlayer As System.Windows.Forms.ContextMenu
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
End Class
