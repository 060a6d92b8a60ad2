''' <summary>One test for each job of the program, driven through its windows.</summary>
Public Class JobTests
    Private f As WebTV
    ''' <summary>
    ''' Date stamp in the yyyyMMdd form that the example list's dated links use, so each expected
    ''' played line can be built from it.
    ''' </summary>
    Private ReadOnly sToday As String = Format(Today, "yyyyMMdd")

    ''' <summary>
    ''' Reset runs before Start so every test opens the main window with default settings, no saved
    ''' list (the example list is read), an empty played.log and no answers left armed by the
    ''' previous test.
    ''' </summary>
    <SetUp> Sub StartProgram()
        Reset()
        f = Start()
    End Sub

    ''' <summary>
    ''' Quit arms a "No" answer before closing, so a save prompt from a changed list is answered; it
    ''' does nothing when the test already closed the window.
    ''' </summary>
    <TearDown> Sub QuitProgram()
        Quit(f)
    End Sub

    ''' <summary>
    ''' Closes and reopens the main window so a test can check which settings the new window reads
    ''' back.
    ''' </summary>
    Private Sub Restart()
        f.Close()
        f = Start()
    End Sub

    ''' <summary>The channel names of a list, without the date or type that icon views add.</summary>
    Private Shared Function Names(ByVal lv As ListView) As String()
        ' Icon views join the name, a carriage return and the date or type in one Text, so
        ' splitting on ChrW(13) keeps the name: "Le Journal" & vbCr & "Today" gives "Le Journal".
        ' Text with no carriage return comes back whole.
        Return lv.Items.Cast(Of ListViewItem).Select(Function(i) i.Text.Split(ChrW(13))(0)).ToArray()
    End Function

    Private Shared Function Row(ByVal lv As ListView, ByVal sName As String) As ListViewItem
        ' Matches the whole Text, so it only finds rows whose text is the bare name; First throws
        ' when no row matches, which fails the test.
        Return lv.Items.Cast(Of ListViewItem).First(Function(i) i.Text = sName)
    End Function

    Private Shared Sub SelectOnly(ByVal lv As ListView, ByVal item As ListViewItem)
        ' Clears earlier selections so the buttons that follow act on just this one row.
        lv.SelectedItems.Clear()
        item.Selected = True
    End Sub

    Private Sub RenameTab(ByVal iTab As Integer, ByVal sName As String)
        ' Picking the tab in the combo comes first, so the typed name goes to that tab.
        f.cbSetupTabName.SelectedIndex = iTab
        f.tbSetupTabName.Text = sName
        ' Setting Text raises no key event, and the name is applied on key-up, so OnKeyUp is
        ' raised by hand; the key itself does not matter.
        Raise(f.tbSetupTabName, "OnKeyUp", New KeyEventArgs(Keys.S))
    End Sub

    ''' <summary>Opens the Channels dialog from the Setup page and works it with action.</summary>
    Private Sub OpenChannels(ByVal action As Action(Of WebTVSetup))
        ' The Channels button sits on the Setup page, which is the last tab.
        f.tbControl.SelectedIndex = f.tbControl.TabCount - 1
        ' Armed before the click, because the dialog opens modally and PerformClick returns only
        ' after the timer's action has closed it.
        InDialog(action)
        f.btSetupChannels.PerformClick()
    End Sub

    <Test> Sub StartFillsTabsFromExampleList()
        ' The example list names the first five pages, and Setup always comes last.
        Assert.AreEqual({"News", "Shows", "Live", "Kids", "Sport", "Setup"}, f.tbControl.TabPages.Cast(Of TabPage).Select(Function(p) p.Text))
        Assert.AreEqual({"Le Journal", "Evening News", "Weather"}, Names(f.lvTVTab1))
        ' A dated channel shows its broadcast date, here "Today", on a second line under the name.
        Assert.AreEqual("Le Journal" & vbCr & "Today", f.lvTVTab1.Items(0).Text)
        ' a live channel has no date, so its type shows under the name
        Assert.AreEqual("Info Direct" & vbCr & "Information", f.lvTVTab3.Items(0).Text)
    End Sub

    <Test> Sub ActivatingAChannelPlaysItsDatedLink()
        Activate(f.lvTVTab1, 0)
        ' Each played.log line is the player name, a space, then the link with the date filled in.
        Assert.AreEqual({"MediaPlayer mms://replay.tv-fr.invalid/journal/journal_" & sToday & ".wmv"}, Played(1))
    End Sub

    <Test> Sub DateSelectorDatesTab1()
        Dim d As Date = Today.AddDays(-3)
        f.dtShowDateTab1.Value = d
        ' Moving the selector back three days redates tab 1's rows in dd/MM/yy, and the played
        ' link gets the same date as yyyyMMdd.
        Assert.AreEqual("Le Journal" & vbCr & Format(d, "dd/MM/yy"), f.lvTVTab1.Items(0).Text)
        Activate(f.lvTVTab1, 0)
        Assert.AreEqual({"MediaPlayer mms://replay.tv-fr.invalid/journal/journal_" & Format(d, "yyyyMMdd") & ".wmv"}, Played(1))
    End Sub

    <Test> Sub ContextMenuSetsTheChannelPlayer()
        Dim menu As ContextMenu = f.lvTVTab1.ContextMenu
        f.lvTVTab1.Items(0).Selected = True
        ' The menu's checks are set on popup, so OnPopup is raised again after each change before
        ' the checks are read.
        Raise(menu, "OnPopup", EventArgs.Empty)
        Assert.AreEqual({"Default Player", "-", "MediaPlayer", "VideoPlayer"}, menu.MenuItems.Cast(Of MenuItem).Select(Function(m) m.Text))
        ' Item 1 is the separator. While a channel has no player of its own, Default Player is the
        ' checked item.
        Assert.AreEqual({True, False, False}, {menu.MenuItems(0).Checked, menu.MenuItems(2).Checked, menu.MenuItems(3).Checked})
        menu.MenuItems(3).PerformClick()
        Raise(menu, "OnPopup", EventArgs.Empty)
        Assert.AreEqual({False, False, True}, {menu.MenuItems(0).Checked, menu.MenuItems(2).Checked, menu.MenuItems(3).Checked})
        Activate(f.lvTVTab1, 0)
        ' Once a channel has its own player, that player is used instead of the default one.
        Assert.AreEqual({"VideoPlayer mms://replay.tv-fr.invalid/journal/journal_" & sToday & ".wmv"}, Played(1))
        ' the list has changed, so exit offers to save it
        Answer("No")
        f.Close()
        ' Shows that the save prompt really appeared and was answered.
        Assert.AreEqual({"No"}, Answered)
    End Sub

    <Test> Sub ViewMenuSetsTheTabViewAndIsRemembered()
        ' Index 1 selects the second page, so the View menu acts on lvTVTab2.
        f.tbControl.SelectedIndex = 1
        Dim lv As ListView = f.lvTVTab2
        f.MenuItemViewSmallIcon.PerformClick()
        Assert.AreEqual(View.SmallIcon, lv.View)
        ' Small icons show the name and its details on one line, separated by a comma.
        StringAssert.StartsWith("Le Magazine,", lv.Items(0).Text)
        f.MenuItemViewLargeIcon.PerformClick()
        Assert.AreEqual(View.LargeIcon, lv.View)
        StringAssert.StartsWith("Le Magazine" & vbCr, lv.Items(0).Text)
        f.MenuItemViewDetails.PerformClick()
        Assert.AreEqual(View.Details, lv.View)
        ' Details view keeps the bare name and puts the type in column 1 and the date in column 2.
        Assert.AreEqual("Le Magazine", lv.Items(0).Text)
        Assert.AreEqual("Magazine", lv.Items(0).SubItems(1).Text)
        Assert.IsNotEmpty(lv.Items(0).SubItems(2).Text)
        Restart()
        ' Each tab keeps its own view: tab 1 stays at Large Icon while tab 2 comes back in
        ' Details.
        Assert.AreEqual({View.LargeIcon, View.Details}, {f.lvTVTab1.View, f.lvTVTab2.View})
    End Sub

    <Test> Sub LanguageChangesTextsAndIsRemembered()
        Dim exits As String() = {"Exit", "Quitter", "Έξοδος", "Afslut", "Esci", "Sair"}
        Dim texts As New MsgLang
        For i As Integer = 0 To 5
            f.cbSetupLang.SelectedIndex = i
            ' Combo index i corresponds to MsgLang code i + 1, so the expected texts come from the
            ' program's own table. The exits array follows the same order.
            texts.SetLang(i + 1)
            Assert.AreEqual(exits(i), f.MenuItemExitMain.Text)
            Assert.AreEqual(texts.GetMessage(MsgLang.MSG.CTRL_LB_SETUP_PLAYER), f.lbSetupPlayer.Text)
            Assert.AreEqual(texts.GetMessage(MsgLang.MSG.CTRL_TVLISTCOLUMN_CHANNEL), f.lvTVTab5.Columns(0).Text)
            Assert.AreEqual(texts.GetMessage(MsgLang.MSG.MENU_SETUP), f.tbControl.TabPages(5).Text)
            Assert.AreEqual("Le Journal" & vbCr & texts.GetMessage(MsgLang.MSG.TODAY), f.lvTVTab1.Items(0).Text)
        Next
        Restart()
        ' Index 5 is the last language set in the loop, and the new window selects it again.
        Assert.AreEqual(5, f.cbSetupLang.SelectedIndex)
        Assert.AreEqual("Sair", f.MenuItemExitMain.Text)
    End Sub

    <Test> Sub DefaultPlayerPlaysChannelsWithoutTheirOwnAndIsRemembered()
        ' Only the players themselves are listed; "Default Player" is a per-channel menu choice,
        ' not a setting here.
        Assert.AreEqual({"MediaPlayer", "VideoPlayer"}, f.cbSetupPlayer.Items)
        f.cbSetupPlayer.SelectedIndex = 1
        Activate(f.lvTVTab1, 0)
        ' Channel 0 has no player of its own, so it plays with the default set on the Setup page.
        Assert.AreEqual({"VideoPlayer mms://replay.tv-fr.invalid/journal/journal_" & sToday & ".wmv"}, Played(1))
        Restart()
        Assert.AreEqual("VideoPlayer", f.cbSetupPlayer.SelectedItem)
    End Sub

    <Test> Sub TypingATabNameRetitlesTheTab()
        f.cbSetupTabName.SelectedIndex = 1
        ' Selecting a tab loads its current name into the text box.
        Assert.AreEqual("Shows", f.tbSetupTabName.Text)
        RenameTab(1, "Series")
        Assert.AreEqual("Series", f.tbControl.TabPages(1).Text)
    End Sub

    <Test> Sub DateSelectorIsHiddenFromSetupAndRemembered()
        Assert.IsTrue(f.dtShowDateTab1.Visible)
        f.dtShowDateTab1.Value = Today.AddDays(-3)
        ' Clicking the checkbox both unchecks it and hides the date selector.
        Raise(f.cbSetupAddDTPicker1, "OnClick", EventArgs.Empty)
        Assert.IsFalse(f.dtShowDateTab1.Visible)
        ' hidden, the selector no longer dates tab 1 once the timer refreshes it
        Raise(f.Timer1, "OnTick", EventArgs.Empty)
        ' After the timer's tick, the row goes back to "Today" even though the selector still
        ' holds the earlier date.
        Assert.AreEqual("Le Journal" & vbCr & "Today", f.lvTVTab1.Items(0).Text)
        Restart()
        Assert.IsFalse(f.cbSetupAddDTPicker1.Checked)
        ' After a restart the setting is read back, and the label beside the selector is hidden
        ' too.
        Assert.IsFalse(f.dtShowDateTab1.Visible Or f.lbShowDateTab1.Visible)
    End Sub

    <Test> Sub AboutShowsTheVersionAndTheExitCaption()
        ' Index 1 switches to French, which the About box follows.
        f.cbSetupLang.SelectedIndex = 1
        Dim sVersion As String = Nothing, sExit As String = Nothing
        ' The texts are copied while the dialog is open, because InDialog closes the form right
        ' after the action runs.
        InDialog(Of FormAbout)(Sub(a)
                                   sVersion = a.lbVersion.Text
                                   sExit = a.MenuItemExit.Text
                               End Sub)
        f.MenuItemAbout.PerformClick()
        Assert.AreEqual({"Version 3.71", "Quitter"}, {sVersion, sExit})
    End Sub

    <Test> Sub ExitSavesChangesOnlyWhenAskedTo()
        RenameTab(1, "Series")
        Answer("No")
        f.Close()
        ' Answering No leaves nothing saved beside the executable.
        Assert.IsFalse(IO.File.Exists(AppFile("WebTVList.xml")))
        f = Start()
        RenameTab(1, "Series")
        Answer("Yes")
        f.Close()
        ' Answered only empties in Reset, so it gathers both answers given during this test.
        Assert.AreEqual({"No", "Yes"}, Answered)
        f = Start()
        ' The list saved by the Yes answer is read at start, with its renamed tab.
        Assert.AreEqual("Series", f.tbControl.TabPages(1).Text)
    End Sub

    <Test> Sub ChannelsDialogListsAPackWithItsTabs()
        OpenChannels(Sub(d)
                         ' Item 0 is a prompt, so index 1 picks the first pack.
                         Assert.AreEqual({"< Select a Country ... >", "FR", "UK"}, d.cbTVFile.Items)
                         d.cbTVFile.SelectedIndex = 1
                         ' The count label gives the number of channels the pack proposes.
                         Assert.AreEqual("7", d.lbTVProposalCount.Text)
                         Assert.AreEqual("News", Row(d.lvTVProposal, "Le Journal").SubItems(2).Text)
                         ' Column 2 names the tab that holds a proposed channel, and stays empty
                         ' while no tab holds it.
                         Assert.AreEqual("", Row(d.lvTVProposal, "Journal de la Nuit").SubItems(2).Text)
                     End Sub)
    End Sub

    <Test> Sub ChannelsDialogShowsATabsChannels()
        OpenChannels(Sub(d)
                         Assert.AreEqual({"News", "Shows", "Live", "Kids", "Sport"}, d.cbTVTab.Items)
                         d.cbTVTab.SelectedIndex = 1
                         Assert.AreEqual({"Le Magazine", "Quiz Night"}, Names(d.lvTVPrefered))
                         Assert.AreEqual("2", d.lbTVPreferedCount.Text)
                     End Sub)
        ' a tab with no name is left out of the list, and the tabs after it keep their channels
        RenameTab(0, "")
        ' Armed before the second dialog opens, so a save prompt shown while it closes is answered
        ' No and the rename is not written.
        Answer("No")
        OpenChannels(Sub(d)
                         Assert.AreEqual({"Shows", "Live", "Kids", "Sport"}, d.cbTVTab.Items)
                         d.cbTVTab.SelectedIndex = 0
                         ' The unnamed tab is gone from the combo, so index 0 now shows the Shows
                         ' tab's channels.
                         Assert.AreEqual({"Le Magazine", "Quiz Night"}, Names(d.lvTVPrefered))
                     End Sub)
    End Sub

    <Test> Sub ChannelsDialogEditsATab()
        ' The dialog asks on close whether to save the edited list; this answer is checked after
        ' the dialog has closed.
        Answer("No")
        OpenChannels(Sub(d)
                         d.cbTVFile.SelectedIndex = 1
                         d.cbTVTab.SelectedIndex = 1
                         ' The edit button is clicked before any of the item buttons are used.
                         d.btSetupEditSave.PerformClick()
                         SelectOnly(d.lvTVProposal, Row(d.lvTVProposal, "Journal de la Nuit"))
                         d.btSetupItemAdd.PerformClick()
                         Assert.AreEqual({"Le Magazine", "Quiz Night", "Journal de la Nuit"}, Names(d.lvTVPrefered))
                         ' Adding a channel to a tab writes that tab's name into the proposal
                         ' row's column 2.
                         Assert.AreEqual("Shows", Row(d.lvTVProposal, "Journal de la Nuit").SubItems(2).Text)
                         ' a channel of another tab moves: in below the selected row, out of its tab
                         SelectOnly(d.lvTVPrefered, d.lvTVPrefered.Items(0))
                         SelectOnly(d.lvTVProposal, Row(d.lvTVProposal, "Le Journal"))
                         Raise(d.lvTVProposal, "OnItemActivate", EventArgs.Empty)
                         ' Preferred row 0 is selected, so Le Journal lands at index 1 and also
                         ' leaves tab 1 in the main window.
                         Assert.AreEqual({"Le Magazine", "Le Journal", "Quiz Night", "Journal de la Nuit"}, Names(d.lvTVPrefered))
                         Assert.AreEqual({"Evening News", "Weather"}, Names(f.lvTVTab1))
                         SelectOnly(d.lvTVPrefered, d.lvTVPrefered.Items(1))
                         d.btSetupItemUp.PerformClick()
                         ' Up swaps the selected row with the one above it; Down below does the
                         ' reverse.
                         Assert.AreEqual({"Le Journal", "Le Magazine", "Quiz Night", "Journal de la Nuit"}, Names(d.lvTVPrefered))
                         SelectOnly(d.lvTVPrefered, d.lvTVPrefered.Items(0))
                         d.btSetupItemDown.PerformClick()
                         Assert.AreEqual({"Le Magazine", "Le Journal", "Quiz Night", "Journal de la Nuit"}, Names(d.lvTVPrefered))
                         SelectOnly(d.lvTVPrefered, d.lvTVPrefered.Items(1))
                         d.btSetupItemRemove.PerformClick()
                         Assert.AreEqual({"Le Magazine", "Quiz Night", "Journal de la Nuit"}, Names(d.lvTVPrefered))
                         ' A removed channel's proposal row no longer names any tab.
                         Assert.AreEqual("", Row(d.lvTVProposal, "Le Journal").SubItems(2).Text)
                         d.btSetupRemoveAll.PerformClick()
                         Assert.AreEqual(0, d.lvTVPrefered.Items.Count)
                         ' Remove All empties the tab and clears the tab column of every channel
                         ' that was in it.
                         Assert.AreEqual("", Row(d.lvTVProposal, "Journal de la Nuit").SubItems(2).Text)
                     End Sub)
        Assert.AreEqual({"No"}, Answered)
        ' The dialog's No answer means the edits are never saved.
        Assert.IsFalse(IO.File.Exists(AppFile("WebTVList.xml")))
    End Sub

    <Test> Sub ChannelsDialogPlaysTheSelectedChannel()
        OpenChannels(Sub(d)
                         d.cbTVFile.SelectedIndex = 1
                         SelectOnly(d.lvTVProposal, Row(d.lvTVProposal, "La Meteo"))
                         d.btSetupPlay.PerformClick()
                     End Sub)
        ' The channel has no player of its own, so the default player plays it with today's date
        ' filled in.
        Assert.AreEqual({"MediaPlayer mms://replay.tv-fr.invalid/meteo/meteo_" & sToday & ".wmv"}, Played(1))
    End Sub

    <Test> Sub ChannelsDialogSavesOnExitAndTheTabsShowIt()
        Answer("Yes")
        OpenChannels(Sub(d)
                         d.cbTVFile.SelectedIndex = 1
                         d.btSetupEditSave.PerformClick()
                         SelectOnly(d.lvTVProposal, Row(d.lvTVProposal, "La Meteo"))
                         d.btSetupItemAdd.PerformClick()
                     End Sub)
        ' Yes on the dialog's save prompt writes the list file beside the executable.
        Assert.IsTrue(IO.File.Exists(AppFile("WebTVList.xml")))
        ' The main window's tab 1 is refilled from the saved list, and the added channel comes
        ' last.
        Assert.AreEqual({"Le Journal", "Evening News", "Weather", "La Meteo"}, Names(f.lvTVTab1))
    End Sub
End Class
