' A setup dialog that lets the user assign web TV channels from a per-country channel file to the
' program's named tabs. On load it builds the sorted country codes from the "WebTVList *.xml"
' files in the Channel Pack folder and fills the tab and file combos. Choosing a file loads its
' channels into lvTVProposal through tvShowsManager, while choosing a tab copies that tab's items
' into lvTVPrefered, which serves as an editing copy. SaveLastChanges writes that copy back into
' the caller's list for iPreviousTab before each tab switch and on close, after which SaveChannels
' offers to save. SetShowInfo must run before the form loads, and SetEditModeControls recomputes
' button states after each change.
Partial Public Class WebTVSetup

    Private cLang As MsgLang
    ''' <summary>
    ''' The caller's list views, one per tab, where the tab number minus one is the index; edits are
    ''' written straight into them.
    ''' </summary>
    Private lvPreferedList As List(Of ListView)
    ''' <summary>
    ''' Holds only lvTVProposal, in the list form that ReadChannels takes.
    ''' </summary>
    Private lvProposalList As List(Of ListView)
    ''' <summary>
    ''' Sorted country codes; cbTVFile entry i maps to entry i - 1 here, because entry 0 is the
    ''' prompt.
    ''' </summary>
    Private sCountryCodes As New List(Of String)
    Private tvShowsManager As TVShowsManager
    Private bEditMode As Boolean
    ''' <summary>
    ''' Tab currently copied into lvTVPrefered, or 0 before any tab has been shown, so
    ''' SaveLastChanges knows where to write back.
    ''' </summary>
    Private iPreviousTab As Integer

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Stores the references, not copies, so later edits land in the caller's list views; the
    ''' form's Load handler needs all three fields set.
    ''' </summary>
    Public Overloads Sub SetShowInfo(ByRef _tvShowsManager As TVShowsManager, _
                                ByRef _lvList As List(Of ListView))
        tvShowsManager = _tvShowsManager
        lvPreferedList = _lvList
        cLang = tvShowsManager.GetCLang()
    End Sub

    Private Sub WebTVSetup_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        iPreviousTab = 0

        'building list of available country codes
        Dim sFile As String
        Dim iLenAppPath As Integer
        Dim sFiles() As String
        Dim sCountryCode As String
        Dim sFileList As New List(Of String)

        sFiles = IO.Directory.GetFiles(tvShowsManager.GetApplicationPath() & "\Channel Pack", "WebTVList *.xml")
        ' Length of the path prefix before the code, used to cut it out of each full file path.
        iLenAppPath = Len(tvShowsManager.GetApplicationPath() & "\Channel Pack\WebTVList ")
        For Each sFile In sFiles
            ' Example: for "<app>\Channel Pack\WebTVList FR.xml", reading from just after the
            ' prefix for Len - prefix - 4 characters drops ".xml" and leaves "FR".
            sCountryCode = Mid$(sFile, iLenAppPath + 1, Len(sFile) - iLenAppPath - 4)
            sFileList.Add(sCountryCode)
        Next
        sFileList.Sort()

        For Each sFile In sFileList
            sCountryCodes.Add(sFile)
        Next

        'list of list views containing the tv shows
        lvProposalList = New List(Of ListView)
        lvProposalList.Add(lvTVProposal)

        bEditMode = False

        SetDlgMessages()

        ' Tabs with an empty name are skipped; GetSelectedTab maps the combo index back to the
        ' tab number. sTabNames needs at least lvPreferedList.Count entries.
        For i As Integer = 1 To lvPreferedList.Count
            'filling tabs
            If tvShowsManager.sTabNames(i - 1) <> "" Then
                cbTVTab.Items.Add(tvShowsManager.sTabNames(i - 1))
            End If
        Next
        ' Raises cbTVTab_SelectedIndexChanged, which fills lvTVPrefered with the first named tab;
        ' since iPreviousTab is 0, nothing is written back yet. At least one tab name must be
        ' non-empty for index 0 to exist.
        cbTVTab.SelectedIndex = 0

        ' Both lists borrow the first tab list's image lists, so the image indexes on items copied
        ' between them resolve to the same pictures.
        lvTVPrefered.SmallImageList = lvPreferedList(0).SmallImageList
        lvTVPrefered.LargeImageList = lvPreferedList(0).LargeImageList
        lvTVProposal.SmallImageList = lvPreferedList(0).SmallImageList
        lvTVProposal.LargeImageList = lvPreferedList(0).LargeImageList

        If Me.Height = 696 Then
            lvTVPrefered.Height += 140
        End If

        FillComboTVFile()

        ' Index 0 is the "select country" prompt, which the change handler ignores, so no channels
        ' load until the user picks a file.
        cbTVFile.SelectedIndex = 0

        SetEditModeControls()
    End Sub

    Private Sub WebTVSetup_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Writes back and offers to save before the shared lists are cleared.
        SaveChannels()

        sCountryCodes.Clear()
        lvProposalList.Clear()
    End Sub

    Private Sub MenuItemExitSetup_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItemExitSetup.Click
        Close()
    End Sub

    ''' <summary>
    ''' Example: with tab names "A", "", "C", the combo shows A and C; picking C (index 1) sets
    ''' iNamed to 2, then iRet 1 ("A") gives 1, iRet 2 is skipped as empty, and iRet 3 ("C") gives
    ''' 0, so 3 is returned. Any exception, such as running past sTabNames, gives 0.
    ''' </summary>
    Function GetSelectedTab() As Integer
        Dim iRet As Integer = 0
        Try
            ' SelectedIndex is -1 with no selection, giving 0 (no tab). Tab numbers are 1-based,
            ' and the tabs with an empty name, left out of cbTVTab, are stepped over.
            Dim iNamed As Integer = cbTVTab.SelectedIndex + 1
            While iNamed > 0
                iRet += 1
                If tvShowsManager.sTabNames(iRet - 1) <> "" Then iNamed -= 1
            End While
        Catch ex As Exception
            iRet = 0
        End Try
        Return iRet
    End Function

    Private Sub SetDlgMessages()
        lbSetupTab.Text = cLang.GetMessage(MsgLang.MSG.CTRL_LB_SETUP_TAB)
        lbSetupChannelFile.Text = cLang.GetMessage(MsgLang.MSG.CTRL_LB_SETUP_CHANNELFILE)
        MenuItemExitSetup.Text = cLang.GetMessage(MsgLang.MSG.MENU_EXIT)
        lvTVProposal.Columns(0).Text = cLang.GetMessage(MsgLang.MSG.CTRL_TVLISTCOLUMN_CHANNEL)
        lvTVProposal.Columns(1).Text = cLang.GetMessage(MsgLang.MSG.CTRL_TVLISTCOLUMN_TYPE)
        lvTVProposal.Columns(2).Text = cLang.GetMessage(MsgLang.MSG.CTRL_TVLISTCOLUMN_TAB)
        lvTVPrefered.Columns(0).Text = cLang.GetMessage(MsgLang.MSG.CTRL_TVLISTCOLUMN_CHANNEL)
        lvTVPrefered.Columns(1).Text = cLang.GetMessage(MsgLang.MSG.CTRL_TVLISTCOLUMN_TYPE)
        lvTVPrefered.Columns(2).Text = cLang.GetMessage(MsgLang.MSG.CTRL_TVLISTCOLUMN_TAB)
        btSetupPlay.Text = cLang.GetMessage(MsgLang.MSG.BT_SETUP_ITEM_PLAY)
        btSetupItemAdd.Text = cLang.GetMessage(MsgLang.MSG.BT_SETUP_ITEM_ADD)
        btSetupItemUp.Text = cLang.GetMessage(MsgLang.MSG.BT_SETUP_ITEM_UP)
        btSetupItemDown.Text = cLang.GetMessage(MsgLang.MSG.BT_SETUP_ITEM_DOWN)
        btSetupItemRemove.Text = cLang.GetMessage(MsgLang.MSG.BT_SETUP_ITEM_DEL)
        btSetupRemoveAll.Text = cLang.GetMessage(MsgLang.MSG.BT_SETUP_ITEM_CLEAR)
    End Sub

    Private Sub SetEditModeControls()
        Dim lvtvItem As System.Windows.Forms.ListViewItem = Nothing
        Dim iIndex As Integer
        ' Play depends only on a proposal being selected, in either mode.
        btSetupPlay.Enabled = GetSelectedItem(lvTVProposal, lvtvItem, iIndex)
        If bEditMode Then
            'Setting controls for the edit mode
            btSetupEditSave.Text = cLang.GetMessage(MsgLang.MSG.BT_SETUP_EDIT_END)
            btSetupRemoveAll.Enabled = (lvTVPrefered.Items.Count > 0)
            If GetSelectedItem(lvTVPrefered, lvtvItem, iIndex) Then
                ' Up is disabled on the first row and Down on the last, so the move handlers never
                ' go out of range.
                btSetupItemUp.Enabled = (iIndex <> 0)
                btSetupItemDown.Enabled = (iIndex <> (lvTVPrefered.Items.Count - 1))
                btSetupItemRemove.Enabled = True
            Else
                btSetupItemUp.Enabled = False
                btSetupItemDown.Enabled = False
                btSetupItemRemove.Enabled = False
            End If
            If GetSelectedItem(lvTVProposal, lvtvItem, iIndex) Then
                ' iGroup 0 means the show is in no tab. Add is refused only when the show already
                ' belongs to the current tab, so moving it in from another tab stays allowed.
                If tvShowsManager.tvShows(lvtvItem.Tag).iGroup <> 0 Then
                    btSetupItemAdd.Enabled = tvShowsManager.tvShows(lvtvItem.Tag).iGroup <> GetSelectedTab()
                Else
                    btSetupItemAdd.Enabled = True
                End If
            Else
                btSetupItemAdd.Enabled = False
            End If
        Else
            'Setting controls for the view mode
            btSetupEditSave.Text = cLang.GetMessage(MsgLang.MSG.BT_SETUP_EDIT_START)
            btSetupItemAdd.Enabled = False
            btSetupItemUp.Enabled = False
            btSetupItemDown.Enabled = False
            btSetupItemRemove.Enabled = False
            btSetupRemoveAll.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Returns the first selected index and its item. With no selection, lvItem and iIndex are left
    ''' untouched, so callers set their own defaults.
    ''' </summary>
    Private Function GetSelectedItem(ByRef cList As ListView, ByRef lvItem As ListViewItem, ByRef iIndex As Integer) As Boolean
        GetSelectedItem = (cList.SelectedIndices.Count > 0)
        If GetSelectedItem Then
            iIndex = cList.SelectedIndices(0)
            lvItem = cList.Items(iIndex)
        End If
    End Function

    Private Sub FillComboTVFile()
        Dim sAppPath = tvShowsManager.GetApplicationPath()

        ' The prompt goes first, so country entries start at index 1.
        cbTVFile.Items.Add(cLang.GetMessage(MsgLang.MSG.BT_SETUP_SELECT_COUNTRY))
        For Each sCountry In sCountryCodes
            If System.IO.File.Exists(sAppPath & "\Channel Pack\WebTVList " & sCountry & ".xml") Then
                cbTVFile.Items.Add(sCountry)
            End If
        Next
    End Sub

    Private Sub cbTVFile_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbTVFile.SelectedIndexChanged
        If cbTVFile.SelectedIndex > 0 Then
            lvTVProposal.BeginUpdate()
            ' Tag on each item is the key into tvShows; after reading, each row's third column
            ' shows the tab name of the show's group, or stays blank when the group is 0.
            tvShowsManager.ReadChannels("\Channel Pack\" & _
                                        "WebTVList " & sCountryCodes(cbTVFile.SelectedIndex - 1), _
                                        lvProposalList, True, False)
            For Each lvtvItem As ListViewItem In lvTVProposal.Items
                If tvShowsManager.tvShows(lvtvItem.Tag).iGroup = 0 Then
                    lvtvItem.SubItems(2).Text = ""
                Else
                    lvtvItem.SubItems(2).Text = tvShowsManager.sTabNames(tvShowsManager.tvShows(lvtvItem.Tag).iGroup - 1)
                End If
                ' False selects the colour used for rows in the proposal list, as opposed to True
                ' for the tab list.
                lvtvItem.ForeColor = tvShowsManager.tvShows(lvtvItem.Tag).GetForeColor(False)
            Next
            lvTVProposal.EndUpdate()
            lbTVProposalCount.Text = lvTVProposal.Items.Count
            SetEditModeControls()
        End If
    End Sub

    Private Sub cbTVTab_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbTVTab.SelectedIndexChanged
        Dim iTab As Integer = GetSelectedTab()
        ' Guards against 0 from GetSelectedTab and against tabs beyond the caller's lists.
        If (iTab > 0) And (iTab <= lvPreferedList.Count) Then
            ' Must run before lvTVPrefered is cleared, or the edits made on the previous tab would
            ' be lost.
            SaveLastChanges()

            lvTVPrefered.BeginUpdate()
            lvTVPrefered.Items.Clear()
            For Each lvtvItem As ListViewItem In lvPreferedList(iTab - 1).Items
                ' Only shows still grouped to this tab are copied, and fresh items are built from
                ' the show data instead of reusing the caller's items.
                If tvShowsManager.tvShows(lvtvItem.Tag).iGroup = iTab Then
                    lvTVPrefered.Items.Add(tvShowsManager.tvShows(lvtvItem.Tag).GetListViewItem)
                    lvTVPrefered.Items(lvTVPrefered.Items.Count - 1).SubItems(2).Text = _
                     tvShowsManager.sTabNames(tvShowsManager.tvShows(lvtvItem.Tag).iGroup - 1)
                End If
            Next
            lvTVPrefered.EndUpdate()
            lbTVPreferedCount.Text = lvTVPrefered.Items.Count
            SetEditModeControls()
            iPreviousTab = iTab
        End If
    End Sub

    Private Sub SaveLastChanges()
        If iPreviousTab > 0 Then
            ' Rebuilds the previous tab's list from lvTVPrefered in its current order and resets
            ' each show's group to that tab, so the displayed order becomes the saved order.
            lvPreferedList(iPreviousTab - 1).Items.Clear()
            For Each lvtvItem As ListViewItem In lvTVPrefered.Items
                tvShowsManager.tvShows(lvtvItem.Tag).iGroup = iPreviousTab
                lvPreferedList(iPreviousTab - 1).Items.Add(tvShowsManager.tvShows(lvtvItem.Tag).GetListViewItem)
            Next
        End If

    End Sub

    Private Sub lvTVProposal_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvTVProposal.SelectedIndexChanged
        SetEditModeControls()
    End Sub

    Private Sub lvTVPrefered_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvTVPrefered.SelectedIndexChanged
        SetEditModeControls()
    End Sub

    Private Sub lvTVProposal_ItemActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvTVProposal.ItemActivate
        ' A double-click follows the same rule as the button, so it does nothing in view mode or
        ' for a show already in this tab.
        If btSetupItemAdd.Enabled Then
            AddCurrentItem()
        End If
    End Sub

    Private Sub btSetupItemAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btSetupItemAdd.Click
        AddCurrentItem()
    End Sub

    Private Sub btSetupPlay_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btSetupPlay.Click
        Dim lvtvItem As System.Windows.Forms.ListViewItem = Nothing
        Dim iIndex As Integer = 0
        If GetSelectedItem(lvTVProposal, lvtvItem, iIndex) Then
            tvShowsManager.tvShows(lvtvItem.Tag).GetShowDate(Now())
            tvShowsManager.PlayCurrentLink(lvTVProposal)
        End If
    End Sub

    Private Sub AddCurrentItem()
        Dim lvtvItem As System.Windows.Forms.ListViewItem = Nothing
        Dim lvtvOtherItem As System.Windows.Forms.ListViewItem = Nothing
        Dim iIndex As Integer
        Dim iNewIndex As Integer
        If GetSelectedItem(lvTVProposal, lvtvItem, iIndex) Then
            'removing item in other tab
            If tvShowsManager.tvShows(lvtvItem.Tag).iGroup <> 0 Then
                For Each lvtvitem2 As ListViewItem In _
                    lvPreferedList(tvShowsManager.tvShows(lvtvItem.Tag).iGroup - 1).Items
                    If lvtvitem2.Tag = lvtvItem.Tag Then
                        lvPreferedList(tvShowsManager.tvShows(lvtvItem.Tag).iGroup - 1).Items.Remove(lvtvitem2)
                        Exit For
                    End If
                Next
            End If

            'inserting item in new tab
            If Not GetSelectedItem(lvTVPrefered, lvtvOtherItem, iNewIndex) Then
                ' With no selection the item goes at the end: with 4 rows, iNewIndex 3 inserts at
                ' 4; with an empty list, -1 inserts at 0.
                iNewIndex = lvTVPrefered.Items.Count - 1
            End If

            tvShowsManager.tvShows(lvtvItem.Tag).iGroup = GetSelectedTab()
            lvtvItem.SubItems(2).Text = _
             tvShowsManager.sTabNames(tvShowsManager.tvShows(lvtvItem.Tag).iGroup - 1)
            lvTVPrefered.BeginUpdate()
            ' A clone is inserted so the proposal row stays in place; it keeps its updated tab
            ' column but is recoloured below.
            lvTVPrefered.Items.Insert(iNewIndex + 1, lvtvItem.Clone())
            lvTVPrefered.Items.Item(iNewIndex + 1).Selected = True
            lvTVPrefered.Items.Item(iNewIndex + 1).ForeColor = tvShowsManager.tvShows(lvtvItem.Tag).GetForeColor(True)
            lvTVPrefered.EnsureVisible(iNewIndex + 1)
            lvTVPrefered.EndUpdate()

            lbTVPreferedCount.Text = lvTVPrefered.Items.Count

            lvtvItem.ForeColor = tvShowsManager.tvShows(lvtvItem.Tag).GetForeColor(False)

            ' Marks the data as changed so closing asks to save.
            tvShowsManager.SetDirty(True)
        End If
    End Sub

    Private Sub btSetupItemUp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btSetupItemUp.Click
        Dim lvtvItem As System.Windows.Forms.ListViewItem = Nothing
        Dim iIndex As Integer
        If GetSelectedItem(lvTVPrefered, lvtvItem, iIndex) Then
            If iIndex > 0 Then
                lvTVPrefered.BeginUpdate()
                ' Inserting the clone at iIndex - 1 pushes the original to iIndex + 1, which is
                ' then removed. Example: row 2 becomes a clone at 1, the original moves to 3 and
                ' is deleted.
                lvTVPrefered.Items.Insert(iIndex - 1, lvtvItem.Clone())
                lvTVPrefered.Items.RemoveAt(iIndex + 1)
                lvTVPrefered.Items.Item(iIndex - 1).Selected = True
                lvTVPrefered.EnsureVisible(iIndex - 1)
                lvTVPrefered.EndUpdate()
                tvShowsManager.SetDirty(True)
            End If
        End If
    End Sub

    Private Sub btSetupItemDown_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btSetupItemDown.Click
        Dim lvtvItem As System.Windows.Forms.ListViewItem = Nothing
        Dim iIndex As Integer
        If GetSelectedItem(lvTVPrefered, lvtvItem, iIndex) Then
            If iIndex < (lvTVPrefered.Items.Count - 1) Then
                lvTVPrefered.BeginUpdate()
                ' The clone goes in before the original is removed. Example: row 1 of 4 is cloned
                ' to 3, removing row 1 shifts the clone to 2, which is iIndex + 1.
                lvTVPrefered.Items.Insert(iIndex + 2, lvtvItem.Clone())
                lvTVPrefered.Items.RemoveAt(iIndex)
                lvTVPrefered.Items.Item(iIndex + 1).Selected = True
                lvTVPrefered.EnsureVisible(iIndex + 1)
                lvTVPrefered.EndUpdate()
                tvShowsManager.SetDirty(True)
            End If
        End If
    End Sub

    Private Sub btSetupItemRemove_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btSetupItemRemove.Click
        Dim lvtvItem As System.Windows.Forms.ListViewItem = Nothing
        Dim iIndex As Integer
        If GetSelectedItem(lvTVPrefered, lvtvItem, iIndex) Then
            'setting the show assigned group to 0
            tvShowsManager.tvShows(lvtvItem.Tag).iGroup = 0
            'setting the show assigned group to 0 in the channel list (in background)
            For Each lvtvitem2 As ListViewItem In lvTVProposal.Items
                If lvtvitem2.Tag = lvtvItem.Tag Then
                    lvtvitem2.SubItems(2).Text = ""
                    lvtvitem2.ForeColor = tvShowsManager.tvShows(lvtvItem.Tag).GetForeColor(False)
                    Exit For
                End If
            Next
            'removing the show from the tab list
            lvTVPrefered.BeginUpdate()
            lvTVPrefered.Items.RemoveAt(iIndex)
            If lvTVPrefered.Items.Count > 0 Then
                ' Selection moves to the row that took the removed one's place, or to the new last
                ' row if the last was removed. Setting Selected raises SelectedIndexChanged, which
                ' refreshes the buttons; an empty list raises nothing, so the refresh is called
                ' directly.
                If iIndex > lvTVPrefered.Items.Count - 1 Then iIndex = lvTVPrefered.Items.Count - 1
                lvTVPrefered.Items.Item(iIndex).Selected = True
                lvTVPrefered.EnsureVisible(iIndex)
            Else
                SetEditModeControls()
            End If
            lvTVPrefered.EndUpdate()
            lbTVPreferedCount.Text = lvTVPrefered.Items.Count
            tvShowsManager.SetDirty(True)
        End If
    End Sub

    Private Sub btSetupRemoveAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btSetupRemoveAll.Click
        'setting the group of all shows to 0
        lvTVPrefered.BeginUpdate()

        ' Each show in the current tab is unassigned, and its proposal row is reset before the tab
        ' list is emptied.
        For Each lvtvItem As ListViewItem In lvTVPrefered.Items
            tvShowsManager.tvShows(lvtvItem.Tag).iGroup = 0
            'setting the show assigned group to 0 in the channel list (in background)
            For Each lvtvitem2 As ListViewItem In lvTVProposal.Items
                If lvtvitem2.Tag = lvtvItem.Tag Then
                    lvtvitem2.SubItems(2).Text = ""
                    lvtvitem2.ForeColor = tvShowsManager.tvShows(lvtvitem2.Tag).GetForeColor(False)
                    Exit For
                End If
            Next
        Next

        lvTVPrefered.Items.Clear()
        lbTVPreferedCount.Text = 0
        lvTVPrefered.EndUpdate()
        SetEditModeControls()
        tvShowsManager.SetDirty(True)
    End Sub

    Private Sub SaveChannels()
        ' The current tab is written back first so the save sees its edits. Choosing No only
        ' clears the dirty flag, while the in-memory tab lists and groups keep the edits.
        SaveLastChanges()
        If tvShowsManager.GetDirty() Then
            If MsgBox(cLang.GetMessage(MsgLang.MSG.MSG_MSG_SAVE_CHANGES), MsgBoxStyle.YesNo, Nothing) = MsgBoxResult.Yes Then    ' User chose Yes.
                tvShowsManager.WriteSelectedChannels("WebTVList", lvPreferedList)
            Else                            ' User chose No.
                tvShowsManager.SetDirty(False)
            End If
        End If
    End Sub

    Private Sub btSetupEditSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btSetupEditSave.Click
        ' The same button switches modes; its label shows BT_SETUP_EDIT_START in view mode and
        ' BT_SETUP_EDIT_END in edit mode.
        bEditMode = Not bEditMode
        SetEditModeControls()
    End Sub

End Class
