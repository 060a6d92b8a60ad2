<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class WebTVSetup
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Private mainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents lvTVPrefered As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents btSetupEditSave As System.Windows.Forms.Button
    Friend WithEvents btSetupRemoveAll As System.Windows.Forms.Button
    Friend WithEvents lvTVProposal As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents cbTVTab As System.Windows.Forms.ComboBox
    Friend WithEvents lbSetupTab As System.Windows.Forms.Label
    Friend WithEvents cbTVFile As System.Windows.Forms.ComboBox
    Friend WithEvents lbSetupChannelFile As System.Windows.Forms.Label
    Friend WithEvents btSetupItemRemove As System.Windows.Forms.Button
    Friend WithEvents btSetupItemAdd As System.Windows.Forms.Button
    Friend WithEvents ToolBar2 As System.Windows.Forms.ToolBar
    Friend WithEvents btSetupItemUp As System.Windows.Forms.Button
    Friend WithEvents btSetupItemDown As System.Windows.Forms.Button
    Friend WithEvents MenuItemExitSetup As System.Windows.Forms.MenuItem
    Friend WithEvents btSetupPlay As System.Windows.Forms.Button
    Friend WithEvents lbTVProposalCount As System.Windows.Forms.Label
    Friend WithEvents lbTVPreferedCount As System.Windows.Forms.Label
    Friend WithEvents ContextMenuSetupPlayer As System.Windows.Forms.ContextMenu

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.mainMenu1 = New System.Windows.Forms.MainMenu()
        Me.MenuItemExitSetup = New System.Windows.Forms.MenuItem()
        Me.lvTVPrefered = New System.Windows.Forms.ListView()
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader6 = New System.Windows.Forms.ColumnHeader()
        Me.btSetupEditSave = New System.Windows.Forms.Button()
        Me.btSetupRemoveAll = New System.Windows.Forms.Button()
        Me.lvTVProposal = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader()
        Me.cbTVTab = New System.Windows.Forms.ComboBox()
        Me.lbSetupTab = New System.Windows.Forms.Label()
        Me.cbTVFile = New System.Windows.Forms.ComboBox()
        Me.lbSetupChannelFile = New System.Windows.Forms.Label()
        Me.btSetupItemRemove = New System.Windows.Forms.Button()
        Me.btSetupItemAdd = New System.Windows.Forms.Button()
        Me.ToolBar2 = New System.Windows.Forms.ToolBar()
        Me.btSetupItemUp = New System.Windows.Forms.Button()
        Me.btSetupItemDown = New System.Windows.Forms.Button()
        Me.btSetupPlay = New System.Windows.Forms.Button()
        Me.lbTVProposalCount = New System.Windows.Forms.Label()
        Me.lbTVPreferedCount = New System.Windows.Forms.Label()
        Me.ContextMenuSetupPlayer = New System.Windows.Forms.ContextMenu()
        Me.SuspendLayout()
        '
        'mainMenu1
        '
        Me.mainMenu1.MenuItems.Add(Me.MenuItemExitSetup)
        '
        'MenuItemExitSetup
        '
        Me.MenuItemExitSetup.Text = "Exit"
        '
        'lvTVPrefered
        '
        Me.lvTVPrefered.Columns.Add(Me.ColumnHeader4)
        Me.lvTVPrefered.Columns.Add(Me.ColumnHeader5)
        Me.lvTVPrefered.Columns.Add(Me.ColumnHeader6)
        Me.lvTVPrefered.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lvTVPrefered.FullRowSelect = True
        Me.lvTVPrefered.Location = New System.Drawing.Point(44, 166)
        Me.lvTVPrefered.Name = "lvTVPrefered"
        Me.lvTVPrefered.Size = New System.Drawing.Size(196, 102)
        Me.lvTVPrefered.TabIndex = 80
        Me.lvTVPrefered.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "TV"
        Me.ColumnHeader4.Width = 76
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Type"
        Me.ColumnHeader5.Width = 68
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "Group"
        Me.ColumnHeader6.Width = 36
        '
        'btSetupEditSave
        '
        Me.btSetupEditSave.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.btSetupEditSave.Location = New System.Drawing.Point(139, 145)
        Me.btSetupEditSave.Name = "btSetupEditSave"
        Me.btSetupEditSave.Size = New System.Drawing.Size(100, 20)
        Me.btSetupEditSave.TabIndex = 79
        Me.btSetupEditSave.Text = "Edit"
        '
        'btSetupRemoveAll
        '
        Me.btSetupRemoveAll.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.btSetupRemoveAll.Location = New System.Drawing.Point(1, 249)
        Me.btSetupRemoveAll.Name = "btSetupRemoveAll"
        Me.btSetupRemoveAll.Size = New System.Drawing.Size(42, 18)
        Me.btSetupRemoveAll.TabIndex = 78
        Me.btSetupRemoveAll.Text = "Clear"
        '
        'lvTVProposal
        '
        Me.lvTVProposal.Columns.Add(Me.ColumnHeader1)
        Me.lvTVProposal.Columns.Add(Me.ColumnHeader2)
        Me.lvTVProposal.Columns.Add(Me.ColumnHeader3)
        Me.lvTVProposal.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lvTVProposal.FullRowSelect = True
        Me.lvTVProposal.Location = New System.Drawing.Point(44, 21)
        Me.lvTVProposal.Name = "lvTVProposal"
        Me.lvTVProposal.Size = New System.Drawing.Size(196, 123)
        Me.lvTVProposal.TabIndex = 76
        Me.lvTVProposal.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "TV"
        Me.ColumnHeader1.Width = 76
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Type"
        Me.ColumnHeader2.Width = 68
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Group"
        Me.ColumnHeader3.Width = 36
        '
        'cbTVTab
        '
        Me.cbTVTab.Location = New System.Drawing.Point(44, 145)
        Me.cbTVTab.Name = "cbTVTab"
        Me.cbTVTab.Size = New System.Drawing.Size(94, 22)
        Me.cbTVTab.TabIndex = 82
        '
        'lbSetupTab
        '
        Me.lbSetupTab.Location = New System.Drawing.Point(0, 146)
        Me.lbSetupTab.Name = "lbSetupTab"
        Me.lbSetupTab.Size = New System.Drawing.Size(43, 20)
        Me.lbSetupTab.Text = "Tab"
        '
        'cbTVFile
        '
        Me.cbTVFile.Location = New System.Drawing.Point(46, 1)
        Me.cbTVFile.Name = "cbTVFile"
        Me.cbTVFile.Size = New System.Drawing.Size(194, 22)
        Me.cbTVFile.TabIndex = 85
        '
        'lbSetupChannelFile
        '
        Me.lbSetupChannelFile.Location = New System.Drawing.Point(1, 2)
        Me.lbSetupChannelFile.Name = "lbSetupChannelFile"
        Me.lbSetupChannelFile.Size = New System.Drawing.Size(44, 20)
        Me.lbSetupChannelFile.Text = "File"
        '
        'btSetupItemRemove
        '
        Me.btSetupItemRemove.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.btSetupItemRemove.Location = New System.Drawing.Point(1, 230)
        Me.btSetupItemRemove.Name = "btSetupItemRemove"
        Me.btSetupItemRemove.Size = New System.Drawing.Size(42, 18)
        Me.btSetupItemRemove.TabIndex = 88
        Me.btSetupItemRemove.Text = "Del"
        '
        'btSetupItemAdd
        '
        Me.btSetupItemAdd.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.btSetupItemAdd.Location = New System.Drawing.Point(1, 77)
        Me.btSetupItemAdd.Name = "btSetupItemAdd"
        Me.btSetupItemAdd.Size = New System.Drawing.Size(42, 18)
        Me.btSetupItemAdd.TabIndex = 89
        Me.btSetupItemAdd.Text = "Add"
        '
        'ToolBar2
        '
        Me.ToolBar2.Name = "ToolBar2"
        '
        'btSetupItemUp
        '
        Me.btSetupItemUp.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.btSetupItemUp.Location = New System.Drawing.Point(1, 186)
        Me.btSetupItemUp.Name = "btSetupItemUp"
        Me.btSetupItemUp.Size = New System.Drawing.Size(42, 18)
        Me.btSetupItemUp.TabIndex = 92
        Me.btSetupItemUp.Text = "Up"
        '
        'btSetupItemDown
        '
        Me.btSetupItemDown.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.btSetupItemDown.Location = New System.Drawing.Point(1, 205)
        Me.btSetupItemDown.Name = "btSetupItemDown"
        Me.btSetupItemDown.Size = New System.Drawing.Size(42, 18)
        Me.btSetupItemDown.TabIndex = 93
        Me.btSetupItemDown.Text = "Down"
        '
        'btSetupPlay
        '
        Me.btSetupPlay.Enabled = False
        Me.btSetupPlay.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.btSetupPlay.Location = New System.Drawing.Point(1, 58)
        Me.btSetupPlay.Name = "btSetupPlay"
        Me.btSetupPlay.Size = New System.Drawing.Size(42, 18)
        Me.btSetupPlay.TabIndex = 96
        Me.btSetupPlay.Text = "Play"
        '
        'lbTVProposalCount
        '
        Me.lbTVProposalCount.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.lbTVProposalCount.ForeColor = System.Drawing.SystemColors.ControlDark
        Me.lbTVProposalCount.Location = New System.Drawing.Point(1, 25)
        Me.lbTVProposalCount.Name = "lbTVProposalCount"
        Me.lbTVProposalCount.Size = New System.Drawing.Size(40, 20)
        Me.lbTVProposalCount.Text = "0"
        Me.lbTVProposalCount.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lbTVPreferedCount
        '
        Me.lbTVPreferedCount.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.lbTVPreferedCount.ForeColor = System.Drawing.SystemColors.ControlDark
        Me.lbTVPreferedCount.Location = New System.Drawing.Point(1, 170)
        Me.lbTVPreferedCount.Name = "lbTVPreferedCount"
        Me.lbTVPreferedCount.Size = New System.Drawing.Size(40, 20)
        Me.lbTVPreferedCount.Text = "0"
        Me.lbTVPreferedCount.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'WebTVSetup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.lvTVPrefered)
        Me.Controls.Add(Me.btSetupPlay)
        Me.Controls.Add(Me.btSetupItemDown)
        Me.Controls.Add(Me.btSetupItemUp)
        Me.Controls.Add(Me.btSetupItemAdd)
        Me.Controls.Add(Me.btSetupItemRemove)
        Me.Controls.Add(Me.cbTVFile)
        Me.Controls.Add(Me.cbTVTab)
        Me.Controls.Add(Me.lbSetupTab)
        Me.Controls.Add(Me.btSetupEditSave)
        Me.Controls.Add(Me.btSetupRemoveAll)
        Me.Controls.Add(Me.lvTVProposal)
        Me.Controls.Add(Me.lbSetupChannelFile)
        Me.Controls.Add(Me.lbTVPreferedCount)
        Me.Controls.Add(Me.lbTVProposalCount)
        Me.Menu = Me.mainMenu1
        Me.Name = "WebTVSetup"
        Me.Text = "WebTVSetup"
        Me.ResumeLayout(False)

    End Sub

End Class
