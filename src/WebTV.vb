''' <summary>
''' Main window that shows TV channels on five ListView tabs followed by a Setup tab, and lets the
''' user pick a language, a video player per channel, a view mode per tab and a date for the first
''' tab. WebTV_Load fills the lists through tvShowsManager, restores settings from the registry and
''' then lets Timer1 call RefreshShowsDate, which rewrites each item's text from
''' tvShowsManager.tvShows using the item's Tag as index. Setting changes are written back to the
''' registry at once, while channel and tab-name edits only set the manager's dirty flag, which
''' WebTV_Closing checks before offering to save. The bDoNotUpdate flag holds back refreshes until
''' loading is complete, so the screen is filled once at the end of WebTV_Load.
''' </summary>
Public Class WebTV

    Private Const sVersion As String = "Version 3.71"
    Private Const MAX_TABS As Integer = 5

    ''' <summary>
    ''' The five channel lists in tab order, so index n here is also tab page n; the Setup tab sits
    ''' at index lvList.Count.
    ''' </summary>
    Dim lvList As New List(Of ListView)
    ''' <summary>
    ''' The same language object is passed to tvShowsManager, so a language switch here also changes
    ''' the texts the manager produces.
    ''' </summary>
    Dim cLang As New MsgLang
    Dim tvShowsManager As New TVShowsManager(cLang)
    ''' <summary>
    ''' Full paths of the players found by SearchPlayers; player number i (1-based, as stored in
    ''' iPlayer) is sPlayers(i - 1), cbSetupPlayer.Items(i - 1) and ContextMenuPlayer.MenuItems(1 +
    ''' i).
    ''' </summary>
    Dim sPlayers As New List(Of String)       'list of players 
    Dim bDoNotUpdate As Boolean               'set to true during init and then the list is not updating to be faster

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        RefreshShowsDate()
        ' Moving MaxDate forward on every tick lets the picker reach the new day after midnight
        ' without restarting.
        dtShowDateTab1.MaxDate = Now().Date     'to have enddate always the current date (for install on device RTC)
    End Sub

    Private Sub WebTV_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Stays True until the end of Load, so SetLang and SetListViewMode skip their own refresh
        ' and the lists are filled once by the RefreshShowsDate call near the end.
        bDoNotUpdate = True                                         'to not update when set items in init
        Timer1.Enabled = False

        'to have the lvList as lists view for all pages
        lvList.Add(Me.lvTVTab1)
        lvList.Add(Me.lvTVTab2)
        lvList.Add(Me.lvTVTab3)
        lvList.Add(Me.lvTVTab4)
        lvList.Add(Me.lvTVTab5)

        ' All five lists share one handler, which finds the list from sender.
        AddHandler Me.lvTVTab1.ItemActivate, AddressOf lvTVTab_ItemActivate
        AddHandler Me.lvTVTab2.ItemActivate, AddressOf lvTVTab_ItemActivate
        AddHandler Me.lvTVTab3.ItemActivate, AddressOf lvTVTab_ItemActivate
        AddHandler Me.lvTVTab4.ItemActivate, AddressOf lvTVTab_ItemActivate
        AddHandler Me.lvTVTab5.ItemActivate, AddressOf lvTVTab_ItemActivate

        Me.lvTVTab1.ContextMenu = Me.ContextMenuPlayer
        Me.lvTVTab2.ContextMenu = Me.ContextMenuPlayer
        Me.lvTVTab3.ContextMenu = Me.ContextMenuPlayer
        Me.lvTVTab4.ContextMenu = Me.ContextMenuPlayer
        Me.lvTVTab5.ContextMenu = Me.ContextMenuPlayer

        ' A form 240 pixels wide gets 16 and 32 pixel icons, any other width gets double, 32 and
        ' 64.
        If Me.Width = 240 Then
            'small size
            imgListSmall.ImageSize = New System.Drawing.Size(16, 16)
            imgListLarge.ImageSize = New System.Drawing.Size(32, 32)
        Else
            'bigge size
            imgListSmall.ImageSize = New System.Drawing.Size(32, 32)
            imgListLarge.ImageSize = New System.Drawing.Size(64, 64)
        End If

        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(WebTV))
        ' Both image lists hold one image at index 0, taken from the same form resource.
        imgListSmall.Images.Clear()
        imgListSmall.Images.Add(CType(resources.GetObject("resource"), System.Drawing.Image))
        imgListLarge.Images.Clear()
        imgListLarge.Images.Add(CType(resources.GetObject("resource"), System.Drawing.Image))

        'add all languages in ComboBox
        For i As Integer = MsgLang.LNG.ENG To MsgLang.LNG.PORTUGUESE
            ' Languages are added in enum order, so a combobox index is one less than the language
            ' code, which GetLang and cbSetupLang_SelectedIndexChanged rely on.
            cbSetupLang.Items.Add(cLang.GetMessage(i, MsgLang.MSG.LANGUAGE))
        Next

        ' Must run before ReadSettings, because ReadSettings selects a player by name in
        ' cbSetupPlayer, which only has items once the players are found.
        SearchPlayers()                                             'search all players installed
        ReadSettings()                                              'read all settings 
        ' Channels are read before the tab-name controls are filled, since the cbSetupTabName
        ' handler and SetTabsNames both read tvShowsManager.sTabNames.
        tvShowsManager.ReadChannels("WebTVList", lvList, True, True)    'read all channels and set ShowInfo
        ' Loading the lists must not count as a change, so the dirty flag is cleared and closing
        ' without edits asks nothing.
        tvShowsManager.SetDirty(False)

        'fill tab name
        cbSetupTabName.Items.Clear()
        For i As Integer = 1 To lvList.Count
            cbSetupTabName.Items.Add(i)
        Next

        ' Setting the index fires cbSetupTabName_SelectedIndexChanged, which copies the first
        ' tab's name into tbSetupTabName.
        If lvList.Count > 0 Then cbSetupTabName.SelectedIndex = 0   'set the first tab to be really selected

        SetTabsNames()      'set title for each tab
        SetDlgMessages()    'set all dialog messages in selected language

        dtShowDateTab1.MaxDate = Now().Date             'to not select a day in the future
        dtShowDateTab1.Value = Now().Date               'current day
        RefreshShowsDate()                              'show shows with current date
        Timer1.Enabled = True                           'set timer to update screen (with new date) every x seconds
        bDoNotUpdate = False
    End Sub
    Private Sub WebTV_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' The timer stops first so no tick refreshes lists that are being cleared below.
        Timer1.Enabled = False

        If tvShowsManager.GetDirty() Then
            'list modified then ask to write the new list
            If MsgBox(cLang.GetMessage(MsgLang.MSG.MSG_MSG_SAVE_CHANGES), MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                ' Only written when the user answers Yes; answering No drops every unsaved
                ' channel, player and tab-name change.
                tvShowsManager.WriteSelectedChannels("WebTVList", lvList)
            End If
        End If

        lvTVTab1.Items.Clear()
        lvTVTab2.Items.Clear()
        lvTVTab3.Items.Clear()
        lvTVTab4.Items.Clear()
        lvTVTab5.Items.Clear()

        tvShowsManager.Clear()
        sPlayers.Clear()

        imgListSmall.Dispose()
        imgListLarge.Dispose()
    End Sub

    Private Sub MenuItemExitMain_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemExitMain.Click
        Me.Close()
    End Sub

    Private Sub MenuItemAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemAbout.Click
        Dim frm As New FormAbout

        frm.SetDlgMessages(cLang.GetMessage(MsgLang.MSG.MENU_EXIT)) 'set title
        frm.SetVersion(sVersion)
        frm.ShowDialog()
    End Sub

    Private Sub dtShowDateTab_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtShowDateTab1.ValueChanged
        RefreshShowsDate()
    End Sub

    Private Sub RefreshShowsDate()
        'set datetime to the new date, and update the ShowName and the date (today, tomorrow or ...) for each ListView
        Dim iChannelNumber As Integer
        Dim sShowName As String
        Dim sShowType As String
        Dim sShowDate As String
        Dim dtActualDate As Date

        ' With one page or fewer only the Setup tab exists and there is no list to refresh.
        If Me.tbControl.TabPages.Count <= 1 Then Exit Sub  'if no tabs, don' need to refresh 

        ' Only the first tab follows the picker, and only while it is enabled; every other tab is
        ' shown against the current time.
        For iTab As Integer = 0 To Me.lvList.Count - 1     'for each tab
            If iTab = 0 And Me.dtShowDateTab1.Enabled Then
                dtActualDate = Me.dtShowDateTab1.Value 'take date of the day of dtShowDateTab1 
            Else
                dtActualDate = Now()  'all other date are today 
            End If

            For i As Integer = 0 To lvList.Item(iTab).Items.Count - 1   'for each items of a tab
                ' Each item's Tag holds its index into tvShowsManager.tvShows.
                iChannelNumber = CInt(lvList.Item(iTab).Items(i).Tag)
                sShowName = tvShowsManager.tvShows(iChannelNumber).sName
                sShowType = tvShowsManager.tvShows(iChannelNumber).sType
                sShowDate = tvShowsManager.tvShows(iChannelNumber).GetShowDate(dtActualDate)

                ' Icon views have no visible columns, so type and date are folded into the item
                ' text and the subitems are emptied; Details and List keep name, type and date in
                ' separate columns. For example in LargeIcon a show "News" whose date text is not
                ' LIVE becomes "News", a line break and that date text; when it is LIVE it becomes
                ' "News", a line break and its type.
                Select Case lvList.Item(iTab).View
                    Case Windows.Forms.View.LargeIcon
                        ' The test compares display text, so it follows LIVE in the current
                        ' language.
                        If sShowDate <> cLang.GetMessage(MsgLang.MSG.LIVE) Then
                            'if show is today, don't show the show date, than show the show type
                            sShowName = sShowName & vbCr & sShowDate
                        Else
                            sShowName = sShowName & vbCr & sShowType
                        End If
                        sShowType = ""  'ugly 
                        sShowDate = ""  'ugly 
                    Case Windows.Forms.View.SmallIcon
                        If sShowDate <> cLang.GetMessage(MsgLang.MSG.LIVE) Then
                            'if show is today, don't show the show date
                            sShowName = sShowName & "," & sShowDate
                        End If
                        sShowType = ""  'ugly 
                        sShowDate = ""  'ugly 
                    Case Windows.Forms.View.List
                        'do nothing
                End Select

                ' Each text is assigned only when it differs, so a timer tick with nothing new
                ' leaves the items untouched.
                If lvList.Item(iTab).Items(i).Text <> sShowName Then lvList.Item(iTab).Items(i).Text = sShowName
                If lvList.Item(iTab).Items(i).SubItems(1).Text <> sShowType Then lvList.Item(iTab).Items(i).SubItems(1).Text = sShowType
                If lvList.Item(iTab).Items(i).SubItems(2).Text <> sShowDate Then lvList.Item(iTab).Items(i).SubItems(2).Text = sShowDate
            Next
        Next
    End Sub
    ''' <summary>
    ''' Settings are read in an order where each setter fires its control's change handler, which
    ''' writes the value straight back to the registry.
    ''' </summary>
    Private Sub ReadSettings()
        'read language
        GetLang()

        'read player
        cbSetupPlayer.SelectedItem = GetRegistry("", "PlayerName", "MediaPlayer")

        'read view mode of each tab
        For i As Integer = 1 To lvList.Count
            ' The mode is stored as the integer value of View, by default LargeIcon (0). A stored
            ' value that is not numeric makes CInt throw.
            SetListViewMode(i, CInt(GetRegistry("ListViews", "ViewMode" & CStr(i), CStr(Windows.Forms.View.LargeIcon))))
        Next

        'Read Show DateTimePicker
        Me.cbSetupAddDTPicker1.Checked = CBool(GetRegistry("", "DatePickerTab1", CStr(True)))
        SetDateTimeOnTab1(CBool(GetRegistry("", "DatePickerTab1", CStr(True))))
    End Sub

    ''' <summary>
    ''' Returns early when the language is unchanged, which also stops the loop where GetLang sets
    ''' cbSetupLang, whose handler calls back into SetLang with the same code.
    ''' </summary>
    Private Sub SetLang(ByRef _iLng As Integer)
        'set the language (in registry and update dialog)
        If _iLng = cLang.GetLangCode() Then
            Return 'already this language
        End If
        cLang.SetLang(_iLng)
        SetRegistry("", "Language", CStr(cLang.GetLangCode()))
        ' During Load the texts and lists are filled later by Load itself.
        If bDoNotUpdate = False Then
            SetDlgMessages()
            RefreshShowsDate()
        End If
    End Sub

    Private Sub GetLang()
        'get the language from registry
        SetLang(CInt(Val(GetRegistry("", "Language", MsgLang.LNG.ENG.ToString()))))
        'change combobox value
        cbSetupLang.SelectedIndex = cLang.GetLangCode() - 1
    End Sub
    Private Sub cbSetupLang_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbSetupLang.SelectedIndexChanged
        SetLang(cbSetupLang.SelectedIndex + 1)
    End Sub

    Private Sub cbSetupPlayer_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbSetupPlayer.SelectedIndexChanged
        SetRegistry("", "PlayerName", cbSetupPlayer.SelectedItem)
        ' The combobox index is passed as the player number to the manager; index 0 is the first
        ' player found.
        tvShowsManager.SetVideoPlayers(sPlayers, cbSetupPlayer.SelectedIndex)
    End Sub

    Private Sub cbSetupAddDTPicker1_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbSetupAddDTPicker1.CheckStateChanged
        SetRegistry("", "DatePickerTab1", CStr(Me.cbSetupAddDTPicker1.Checked))
        SetDateTimeOnTab1(Me.cbSetupAddDTPicker1.Checked)
    End Sub

    Private Sub SetDateTimeOnTab1(ByVal bEnabled As Boolean)
        'show or not show the DateTimePicker1
        If bEnabled = True Then
            ' The list height becomes the gap from the picker's bottom edge to the list's current
            ' bottom, less 2 pixels; with a bottom of 268 and a picker bottom of 26 the height
            ' becomes 240.
            Me.lvTVTab1.Height = Me.lvTVTab1.Bottom - Me.dtShowDateTab1.Bottom - 2   'to fit under the datetimepicker
        Else
            ' The height becomes the list's current Bottom, which fills the page from the top edge
            ' when the list's Top is 0.
            Me.lvTVTab1.Height = Me.lvTVTab1.Bottom
        End If
        Me.lbShowDateTab1.Visible = bEnabled
        Me.dtShowDateTab1.Visible = bEnabled
        Me.dtShowDateTab1.Enabled = bEnabled    'RefreshShowsDate takes the picker's date only while enabled
    End Sub

    Private Sub cbSetupTabName_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbSetupTabName.SelectedIndexChanged
        ' The combobox items are numbered 1 to lvList.Count, so its index is also the tab page
        ' index and the sTabNames index.
        Me.tbSetupTabName.Text = tvShowsManager.sTabNames(Me.cbSetupTabName.SelectedIndex)
    End Sub

    Private Sub tbSetupTabName_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tbSetupTabName.KeyUp
        'change the name of the tab
        Dim iIndex As Integer = Me.cbSetupTabName.SelectedIndex
        Me.tbControl.TabPages(iIndex).Text = Me.tbSetupTabName.Text 'change the name of the tab
        tvShowsManager.sTabNames(iIndex) = Me.tbSetupTabName.Text   'change the name in the tvShowsManager
        ' Every key release marks the list changed, so closing will ask to save even when the name
        ' ends up as it was.
        tvShowsManager.SetDirty(True)
    End Sub

    Private Sub MenuItemViewLargeIcon_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItemViewLargeIcon.Click
        ' SetListViewMode takes a 1-based tab number, hence SelectedIndex + 1.
        SetListViewMode(Me.tbControl.SelectedIndex + 1, Windows.Forms.View.LargeIcon)
        Me.lvList.Item(Me.tbControl.SelectedIndex).Refresh()
    End Sub

    Private Sub MenuItemViewSmallIcon_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItemViewSmallIcon.Click
        SetListViewMode(Me.tbControl.SelectedIndex + 1, Windows.Forms.View.SmallIcon)
    End Sub

    Private Sub MenuItemViewDetails_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItemViewDetails.Click
        SetListViewMode(Me.tbControl.SelectedIndex + 1, Windows.Forms.View.Details)
    End Sub

    Private Sub MenuItemViewList_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        SetListViewMode(Me.tbControl.SelectedIndex + 1, Windows.Forms.View.List)
    End Sub
    Private Sub tbControl_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbControl.SelectedIndexChanged
        ' The Setup tab is the page after the last list; view modes mean nothing there, so the
        ' view menu items are unchecked and disabled.
        If tbControl.SelectedIndex = Me.lvList.Count Then
            'Setup tab
            MenuItemViewLargeIcon.Checked = False
            MenuItemViewSmallIcon.Checked = False
            MenuItemViewDetails.Checked = False
            Me.MenuItemViewLargeIcon.Enabled = False
            Me.MenuItemViewSmallIcon.Enabled = False
            Me.MenuItemViewDetails.Enabled = False
        End If

        If tbControl.SelectedIndex < Me.lvList.Count Then
            Me.MenuItemViewLargeIcon.Enabled = True
            Me.MenuItemViewSmallIcon.Enabled = True
            Me.MenuItemViewDetails.Enabled = True
            ' Passing the tab's current view changes no view and writes no registry value; it only
            ' sets the menu checks to match the newly selected tab.
            SetListViewMode(Me.tbControl.SelectedIndex + 1, Me.lvList.Item(Me.tbControl.SelectedIndex).View)
        End If
    End Sub
    ''' <summary>
    ''' Takes a 1-based tab number and syncs the three view menu checks with iView. List and any
    ''' other view not handled here are turned into LargeIcon. The registry is written only when the
    ''' view really changes, as the integer value of View, so SmallIcon under tab 2 is stored as "2"
    ''' under ViewMode2.
    ''' </summary>
    Private Sub SetListViewMode(ByVal iTab As Integer, ByVal iView As System.Windows.Forms.View)
        MenuItemViewLargeIcon.Checked = False
        MenuItemViewSmallIcon.Checked = False
        MenuItemViewDetails.Checked = False

        Select Case iView
            Case Windows.Forms.View.LargeIcon
                MenuItemViewLargeIcon.Checked = True
            Case Windows.Forms.View.SmallIcon
                MenuItemViewSmallIcon.Checked = True
            Case Windows.Forms.View.Details
                MenuItemViewDetails.Checked = True
            Case Else
                iView = Windows.Forms.View.LargeIcon
                MenuItemViewLargeIcon.Checked = True
        End Select

        If lvList.Item(iTab - 1).View <> iView Then
            SetRegistry("ListViews", "ViewMode" & CStr(iTab), CStr(iView))
            lvList.Item(iTab - 1).View = iView
        End If

        ' Refreshing is needed because RefreshShowsDate builds item texts differently for each
        ' view.
        If bDoNotUpdate = False Then RefreshShowsDate()
    End Sub

    Public Shared Function GetRegistry(ByVal sMainKey As String, ByVal sSubKey As String, ByVal sDefault As String, Optional ByVal bWriteIt As Boolean = False) As String
        Dim sValue As String

        ' A missing value returns sDefault; a missing key returns Nothing, which CStr turns into
        ' an empty string, and the next line then also falls back to sDefault.
        sValue = CStr(Microsoft.Win32.Registry.GetValue("HKEY_CURRENT_USER\Software\WebTV\" & sMainKey, sSubKey, sDefault))
        If sValue = "" Then sValue = sDefault
        ' With bWriteIt the value, default included, is stored back so later reads find it.
        If bWriteIt = True Then SetRegistry(sMainKey, sSubKey, sValue)
        Return sValue
    End Function

    Public Shared Sub SetRegistry(ByVal sMainKey As String, ByVal sSubKey As String, ByVal sValue As String)
        ' SetValue creates the key under Software\WebTV when it does not exist yet.
        Microsoft.Win32.Registry.SetValue("HKEY_CURRENT_USER\Software\WebTV\" & sMainKey, sSubKey, sValue)
    End Sub

    Private Sub lvTVTab_ItemActivate(ByVal sender As Object, ByVal e As System.EventArgs)
        tvShowsManager.PlayCurrentLink(CType(sender, ListView))
    End Sub

    ''' <summary>
    ''' Checks the menu entry of the player chosen for the first selected channel before the menu
    ''' opens. Menu layout is fixed by SearchPlayers: entry 0 is the default player, entry 1 the
    ''' separator and entry 1 + i player i; an iPlayer of 2 therefore checks entry 3. With nothing
    ''' selected every entry is unchecked and disabled.
    ''' </summary>
    Private Sub ContextMenuPlayer_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles ContextMenuPlayer.Popup
        Dim iNumberList As Integer = tbControl.SelectedIndex
        Dim iPlayer As Integer
        Dim i As Integer
        Dim iIndex As Integer

        If iNumberList >= Me.lvList.Count Then
            Exit Sub    'for setup tab only 
        End If

        If lvList(iNumberList).SelectedIndices.Count > 0 Then
            iIndex = CInt(lvList.Item(iNumberList).Items(lvList.Item(iNumberList).SelectedIndices(0)).Tag)
            ContextMenuPlayer.MenuItems(0).Enabled = True

            iPlayer = tvShowsManager.tvShows(iIndex).iPlayer
            ContextMenuPlayer.MenuItems(0).Checked = (iPlayer = 0)

            For i = 1 To sPlayers.Count
                ContextMenuPlayer.MenuItems(1 + i).Enabled = True
                ContextMenuPlayer.MenuItems(1 + i).Checked = (i = iPlayer)
            Next
        Else
            'no item returned 
            ContextMenuPlayer.MenuItems(0).Checked = False
            ContextMenuPlayer.MenuItems(0).Enabled = False

            For i = 1 To sPlayers.Count
                ContextMenuPlayer.MenuItems(1 + i).Checked = False
                ContextMenuPlayer.MenuItems(1 + i).Enabled = False
            Next
        End If
    End Sub

    ''' <summary>
    ''' Shared by the default entry and every player entry; the clicked entry is identified by its
    ''' text, not by its position.
    ''' </summary>
    Private Sub ContextMenuPlayer_Click(ByVal sender As Windows.Forms.MenuItem, ByVal e As System.EventArgs)
        Dim iNumberList As Integer = tbControl.SelectedIndex
        Dim iIndex As Integer
        Dim iPlayer As Integer
        Dim i As Integer

        If iNumberList >= Me.lvList.Count Then
            Exit Sub    'for setup tab only 
        End If

        If lvList(iNumberList).SelectedIndices.Count > 0 Then
            iIndex = CInt(lvList.Item(iNumberList).Items(lvList.Item(iNumberList).SelectedIndices(0)).Tag)
            iPlayer = tvShowsManager.tvShows(iIndex).iPlayer

            ' The clicked item is identified by its text; SetDlgMessages puts MENU_DEFAULT_PLAYER on
            ' the default item, so both follow the current language.
            If sender.Text = cLang.GetMessage(MsgLang.MSG.MENU_DEFAULT_PLAYER) Then
                'Default player
                If iPlayer <> 0 Then
                    tvShowsManager.tvShows(iIndex).iPlayer = 0
                    tvShowsManager.SetDirty(True)
                End If
                Exit Sub    'done
            End If

            For i = 1 To sPlayers.Count
                ' Player names were added to cbSetupPlayer and the context menu in the same order,
                ' so a text match at combobox index i - 1 means player number i; if two players
                ' share a name the first one wins.
                If sender.Text = cbSetupPlayer.Items(i - 1) AndAlso i <> iPlayer Then
                    tvShowsManager.tvShows(iIndex).iPlayer = i
                    tvShowsManager.SetDirty(True)
                    Exit For
                End If
            Next
        End If
    End Sub
    Private Sub SetTabsNames()
        'set the title of each channel tab
        For i As Integer = 0 To lvList.Count - 1
            ' Only the channel tabs are named from sTabNames; the Setup tab title comes from
            ' SetDlgMessages.
            Me.tbControl.TabPages(i).Text = tvShowsManager.sTabNames(i)
        Next
    End Sub

    Private Sub SetDlgMessages()
        'under the menu
        MenuItemMenu.Text = cLang.GetMessage(MsgLang.MSG.MENU_MENU)
        MenuItemExitMain.Text = cLang.GetMessage(MsgLang.MSG.MENU_EXIT)
        MenuItemAbout.Text = cLang.GetMessage(MsgLang.MSG.MENU_ABOUT)
        MenuItemViewLargeIcon.Text = cLang.GetMessage(MsgLang.MSG.MENU_LISTVIEWLARGEICON)
        MenuItemViewSmallIcon.Text = cLang.GetMessage(MsgLang.MSG.MENU_LISTVIEWSMALLICON)
        MenuItemViewDetails.Text = cLang.GetMessage(MsgLang.MSG.MENU_LISTVIEWSDETAILS)

        'on the main page
        lbShowDateTab1.Text = cLang.GetMessage(MsgLang.MSG.CTRL_TVLISTCOLUMN_DATE)

        'on Setup page
        lbSetupPlayer.Text = cLang.GetMessage(MsgLang.MSG.CTRL_LB_SETUP_PLAYER)
        lbSetupTabNames.Text = cLang.GetMessage(MsgLang.MSG.CTRL_LB_SETUP_TABNAMES)
        lbSetupAddDTPicker1.Text = cLang.GetMessage(MsgLang.MSG.CTRL_LB_SETUP_DATESELECTOR1)
        lbSetupChannelOrganize.Text = cLang.GetMessage(MsgLang.MSG.CTRL_LB_SETUP_CHANNELORGANIZE)
        btSetupChannels.Text = cLang.GetMessage(MsgLang.MSG.BT_SETUP_CHANNELS)

        'TAB Setup
        tbControl.TabPages(lvList.Count).Text = cLang.GetMessage(MsgLang.MSG.MENU_SETUP) 'Setup

        'Change language of big listview
        lvTVTab1.Columns(0).Text = cLang.GetMessage(MsgLang.MSG.CTRL_TVLISTCOLUMN_CHANNEL)
        lvTVTab1.Columns(1).Text = cLang.GetMessage(MsgLang.MSG.CTRL_TVLISTCOLUMN_TYPE)
        lvTVTab1.Columns(2).Text = cLang.GetMessage(MsgLang.MSG.CTRL_TVLISTCOLUMN_DATE)
        lvTVTab2.Columns(0).Text = cLang.GetMessage(MsgLang.MSG.CTRL_TVLISTCOLUMN_CHANNEL)
        lvTVTab2.Columns(1).Text = cLang.GetMessage(MsgLang.MSG.CTRL_TVLISTCOLUMN_TYPE)
        lvTVTab2.Columns(2).Text = cLang.GetMessage(MsgLang.MSG.CTRL_TVLISTCOLUMN_DATE)
        lvTVTab3.Columns(0).Text = cLang.GetMessage(MsgLang.MSG.CTRL_TVLISTCOLUMN_CHANNEL)
        lvTVTab3.Columns(1).Text = cLang.GetMessage(MsgLang.MSG.CTRL_TVLISTCOLUMN_TYPE)
        lvTVTab3.Columns(2).Text = cLang.GetMessage(MsgLang.MSG.CTRL_TVLISTCOLUMN_DATE)
        lvTVTab4.Columns(0).Text = cLang.GetMessage(MsgLang.MSG.CTRL_TVLISTCOLUMN_CHANNEL)
        lvTVTab4.Columns(1).Text = cLang.GetMessage(MsgLang.MSG.CTRL_TVLISTCOLUMN_TYPE)
        lvTVTab4.Columns(2).Text = cLang.GetMessage(MsgLang.MSG.CTRL_TVLISTCOLUMN_DATE)
        lvTVTab5.Columns(0).Text = cLang.GetMessage(MsgLang.MSG.CTRL_TVLISTCOLUMN_CHANNEL)
        lvTVTab5.Columns(1).Text = cLang.GetMessage(MsgLang.MSG.CTRL_TVLISTCOLUMN_TYPE)
        lvTVTab5.Columns(2).Text = cLang.GetMessage(MsgLang.MSG.CTRL_TVLISTCOLUMN_DATE)

        ' Must follow the language, since ContextMenuPlayer_Click finds the default entry by
        ' comparing its text with the current MENU_DEFAULT_PLAYER message.
        ContextMenuPlayer.MenuItems(0).Text = cLang.GetMessage(MsgLang.MSG.MENU_DEFAULT_PLAYER)
    End Sub

    ''' <summary>
    ''' Rebuilds the player context menu and the player list from the OptionalPlayer elements of
    ''' WebTVSettings.xml in the application folder. Each player found is added to sPlayers,
    ''' cbSetupPlayer and the menu in the same order, which keeps the player numbers aligned; a
    ''' player whose file is not found is left out of all three. Without the file only the default
    ''' entry and the separator are added.
    ''' </summary>
    Private Sub SearchPlayers()
        'search in WebTVSettings.xml all player installed
        Dim mi As MenuItem
        Dim sPlayerFileName As String
        Dim sPath As String
        Dim sName As String
        Dim sFileName As String
        Dim sReadName As String

        sFileName = tvShowsManager.GetApplicationPath() & "\" & "WebTVSettings.xml"
        sReadName = ""

        Me.ContextMenuPlayer.MenuItems.Clear()

        'add default player in context menu
        mi = New Windows.Forms.MenuItem()
        mi.Text = cLang.GetMessage(MsgLang.MSG.MENU_DEFAULT_PLAYER)
        ContextMenuPlayer.MenuItems.Add(mi)
        AddHandler mi.Click, AddressOf ContextMenuPlayer_Click

        mi = New Windows.Forms.MenuItem()
        mi.Text = "-"
        ContextMenuPlayer.MenuItems.Add(mi)

        If System.IO.File.Exists(sFileName) Then
            Dim reader As New Xml.XmlTextReader(sFileName)
            ' With no resolver the reader does not fetch external entities or DTDs referenced by
            ' the file.
            reader.XmlResolver = Nothing

            While reader.Read
                Dim nt As Xml.XmlNodeType
                nt = reader.NodeType
                If nt = Xml.XmlNodeType.Element Then
                    If reader.Name = "OptionalPlayer" Then
                        sName = ""
                        sPlayerFileName = ""
                        ' An OptionalPlayer element with no attributes is skipped, as is one whose
                        ' path is never found below.
                        If reader.HasAttributes Then
                            While (reader.MoveToNextAttribute)
                                If reader.Name = "Name" Then
                                    sName = reader.Value
                                End If
                                If reader.Name = "Path" Then
                                    sPlayerFileName = reader.Value
                                End If
                            End While
                            sPath = sPlayerFileName

                            'search player in all location (first get path in current location and after search in program files)
                            If Not System.IO.File.Exists(sPath) Then
                                'player with full name not exist in current directory

                                'player with full name (including folder): search in SDMemory or SDMMC )
                                sPath = CStr("\" & Microsoft.Win32.Registry.GetValue("HKEY_LOCAL_MACHINE\System\StorageManager\Profiles\SDMemory", "Folder", "") & sPlayerFileName)
                                If Not System.IO.File.Exists(sPath) Then
                                    sPath = CStr("\" & Microsoft.Win32.Registry.GetValue("HKEY_LOCAL_MACHINE\System\StorageManager\Profiles\SDMMC", "Folder", "") & sPlayerFileName)
                                    If Not System.IO.File.Exists(sPath) Then
                                        sPath = ""
                                    End If
                                End If
                            End If

                            If sPath = "" Then
                                'player with full name (including folder): not found    ==>    search in \Program Files folder
                                If InStr(sPlayerFileName, "\Program Files\") > 0 Then sPlayerFileName = Mid(sPlayerFileName, Len("\Program Files\"))
                                sPlayerFileName = CStr(Microsoft.Win32.Registry.GetValue("HKEY_LOCAL_MACHINE\System\Explorer\Shell Folders", "Program Files", "") & sPlayerFileName)

                                sPath = sPlayerFileName
                                ' The Program Files path is tried as is, then below each storage
                                ' card folder in the same order as above.
                                If Not System.IO.File.Exists(sPath) Then
                                    sPath = CStr("\" & Microsoft.Win32.Registry.GetValue("HKEY_LOCAL_MACHINE\System\StorageManager\Profiles\SDMemory", "Folder", "") & sPlayerFileName)
                                    If Not System.IO.File.Exists(sPath) Then
                                        sPath = CStr("\" & Microsoft.Win32.Registry.GetValue("HKEY_LOCAL_MACHINE\System\StorageManager\Profiles\SDMMC", "Folder", "") & sPlayerFileName)
                                        If Not System.IO.File.Exists(sPath) Then
                                            sPath = ""
                                        End If
                                    End If
                                End If
                            End If

                            If sPath <> "" Then
                                sPlayers.Add(sPath)
                                cbSetupPlayer.Items.Add(sName)

                                'add in Context Menu
                                mi = New Windows.Forms.MenuItem()
                                mi.Text = sName
                                ContextMenuPlayer.MenuItems.Add(mi)
                                AddHandler mi.Click, AddressOf ContextMenuPlayer_Click
                            End If
                        End If
                    End If
                End If
            End While
            reader.Close()
        End If

        ' The manager gets the full path list; the 0 selects the first player until ReadSettings
        ' restores the saved choice through cbSetupPlayer.
        tvShowsManager.SetVideoPlayers(Me.sPlayers, 0)
    End Sub

    Private Sub btSetupChannels_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btSetupChannels.Click
        Dim WebTVSetupDlg As New WebTVSetup

        WebTVSetupDlg.SetShowInfo(Me.tvShowsManager, Me.lvList)
        WebTVSetupDlg.ShowDialog()

        ' The lists are reloaded from WebTVList after the dialog closes and refreshed, so the tabs
        ' show the channel list as read back from there.
        tvShowsManager.ReadChannels("WebTVList", lvList, True, True)    'read all channels and set ShowInfo

        RefreshShowsDate()
    End Sub
End Class
