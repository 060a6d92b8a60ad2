''' <summary>The rules the jobs rest on, called on the program's own classes.</summary>
Public Class RuleTests
    ''' <summary>
    ''' A fresh manager is built for each test; the image lists are shared by every show it creates.
    ''' </summary>
    Private manager As TVShowsManager
    Private large, small As ImageList

    <SetUp> Sub NewManager()
        ' Reset deletes any saved WebTVList.xml, so reading that name falls back to the example
        ' list.
        Reset()
        manager = New TVShowsManager(New MsgLang)
        large = New ImageList
        small = New ImageList
        ' Holding one image at index 0 means the first loaded icon file gets index 1, which the
        ' icon test checks.
        large.Images.Add(New Bitmap(1, 1))      'the leading image, as the main window has
        small.Images.Add(New Bitmap(1, 1))
    End Sub

    <TearDown> Sub ClearManager()
        manager.Clear()
    End Sub

    Private Function Show(ByVal sDays As String, ByVal sTime As String, ByVal sReady As String, ByVal sLink As String, Optional ByVal sIcon As String = "") As TVShowsManager.TVShow
        ' Only the schedule, link and icon vary; every show is named "Show", is in country FR, has
        ' type News, sits on tab 1 and uses player 0.
        Return New TVShowsManager.TVShow(0, "Show", "FR", "News", 1, 0, sDays, sTime, sReady, sLink, sIcon, large, small)
    End Function

    ''' <summary>Running days, Monday first, with only the day of dDay running.</summary>
    Private Shared Function OnlyOn(ByVal dDay As Date) As String
        Dim s As Char() = "-------".ToCharArray()
        ' DayOfWeek counts from Sunday = 0, so (d + 6) Mod 7 puts Monday at 0 and Sunday at 6. A
        ' Wednesday (3) marks index 2, giving "--X----".
        s((dDay.DayOfWeek + 6) Mod 7) = "X"c
        Return New String(s)
    End Function

    Private Function Lists() As List(Of ListView)
        Lists = New List(Of ListView)
        For i As Integer = 1 To 5
            ' Five list views, one per tab, each with both image lists as the main window has.
            Lists.Add(New ListView With {.LargeImageList = large, .SmallImageList = small})
        Next
    End Function

    Private Shared Function Describe(ByVal s As TVShowsManager.TVShow) As String
        ' Joins the fields that reading and writing must keep, so two shows can be compared as
        ' strings.
        Return String.Join("|", s.sName, s.sCountry, s.sType, s.iGroup, s.iPlayer, s.sDays, s.iHour, s.iMinute, s.iReady, s.sParse, s.sIconShortName)
    End Function

    <Test> Sub GetShowDateFindsTheLatestBroadcast()
        Dim daily As TVShowsManager.TVShow = Show("MTWTFSS", "00:00", "00:00", "a_*yyyyMMdd*.wmv")
        ' GetShowDate also fills the *...* tokens of sParse into sLink with the found date.
        Assert.AreEqual("Today", daily.GetShowDate(Now))
        Assert.AreEqual("a_" & Format(Today, "yyyyMMdd") & ".wmv", daily.sLink)
        ' tomorrow's broadcast is not yet available, so the latest is today's
        Assert.AreEqual("Today", daily.GetShowDate(Today.AddDays(1)))
        Assert.AreEqual("Yesterday", Show(OnlyOn(Today.AddDays(-1)), "00:00", "00:00", "b").GetShowDate(Now))
        Dim d As Date = Today.AddDays(-3)
        Dim weekly As TVShowsManager.TVShow = Show(OnlyOn(d), "20:00", "01:30", "w_*ddMMyy*")
        ' With a 20:00 broadcast on the day three days back, that is the latest broadcast, shown
        ' as dd/MM/yy.
        Assert.AreEqual(Format(d, "dd/MM/yy"), weekly.GetShowDate(Now))
        Assert.AreEqual("w_" & Format(d, "ddMMyy"), weekly.sLink)
        ' running on no day, a channel has no schedule
        Assert.AreEqual("Live TV", Show("-------", "20:00", "01:30", "n").GetShowDate(Now))
        ' without running days a channel is live and its link stays as written
        Dim live As TVShowsManager.TVShow = Show("", "20:00", "01:30", "live/*dd*")
        Assert.AreEqual("Live TV", live.GetShowDate(Now))
        Assert.AreEqual("live/*dd*", live.sLink)
    End Sub

    <Test> Sub GetShowDateFillsDateTokensWithOffsets()
        Dim s As TVShowsManager.TVShow = Show("MTWTFSS", "00:00", "00:00", "x_*dd-1*_*MM+1*_*yyyy-1*_*yyyy+1*_*yy-1*_*yy*_*yyyyMMdd*.wmv")
        s.GetShowDate(New Date(2026, 1, 1))
        ' Each token shifts only its own part of the date. From 1 January 2026, dd-1 gives 31,
        ' MM+1 gives 02, yyyy-1 gives 2025 and yy-1 gives 25, while the untouched yyyyMMdd stays
        ' 20260101.
        Assert.AreEqual("x_31_02_2025_2027_25_26_20260101.wmv", s.sLink)
    End Sub

    <Test> Sub ReadChannelsKeepsDefaultsAndDropsBadValues()
        IO.File.WriteAllText(AppFile("RulesList.xml"), "<WebTVList><TabName2 Name=""Two""/><Channel/><Channel Tab=""1""/>" &
            "<Channel Tab=""2"" RunningDays=""MTWTF"" Time=""20:00"" Link=""a""/>" &
            "<Channel Tab=""2"" RunningDays=""MTWTFSS"" Time=""20:00"" Availability=""1:30"" Link=""b""/>" &
            "<Channel Tab=""0"" Link=""c""/><Channel Tab=""6"" Link=""d""/></WebTVList>")
        Dim lvs As List(Of ListView) = Lists()
        ' The name has ".xml" appended and is read from beside the executable, as AppFile shows.
        manager.ReadChannels("RulesList", lvs, True, True)
        ' Deleted right after reading, so no other test finds this list.
        IO.File.Delete(AppFile("RulesList.xml"))
        ' Tab names default to their numbers, and TabName2 renames only the second tab.
        Assert.AreEqual({"1", "Two", "3", "4", "5"}, manager.sTabNames)
        Assert.AreEqual({1, 2, 0, 0, 0}, lvs.Select(Function(l) l.Items.Count))
        ' The channels with no Tab or with Tab 0 or 6 are dropped. Missing names become Unknown.
        ' "a" loses its five-letter running days and its time. "b" keeps its days and its 20:00
        ' hour, while "1:30" leaves the availability at 0.
        Assert.AreEqual({"Unknown|||1|0||0|0|0||.jpg", "Unknown|||2|0||0|0|0|a|.jpg", "Unknown|||2|0|MTWTFSS|20|0|0|b|.jpg"},
                        manager.tvShows.Select(AddressOf Describe))
    End Sub

    <Test> Sub ExampleListIsReadWhenNoListIsSaved()
        Dim lvs As List(Of ListView) = Lists()
        manager.ReadChannels("WebTVList", lvs, True, True)
        Assert.AreEqual({"News", "Shows", "Live", "Kids", "Sport"}, manager.sTabNames)
        ' These counts are the example list's channels per tab.
        Assert.AreEqual({3, 2, 2, 1, 1}, lvs.Select(Function(l) l.Items.Count))
    End Sub

    <Test> Sub WrittenListReadsBackUnchanged()
        Dim lvs As List(Of ListView) = Lists()
        manager.ReadChannels("WebTVList", lvs, True, True)
        manager.WriteSelectedChannels("RoundTrip", lvs)
        Dim again As New TVShowsManager(New MsgLang)
        again.ReadChannels("RoundTrip", Lists(), True, True)
        IO.File.Delete(AppFile("RoundTrip.xml"))
        Assert.AreEqual(manager.sTabNames, again.sTabNames)
        ' Every Describe field survives the write and the read, as do the tab names.
        Assert.AreEqual(manager.tvShows.Select(AddressOf Describe), again.tvShows.Select(AddressOf Describe))
    End Sub

    <Test> Sub AddShowMatchesAChannelByItsLink()
        Dim first As TVShowsManager.TVShow = manager.AddShow("First", "FR", "News", 1, 2, "", "", "", "link", "", large, small)
        Dim again As TVShowsManager.TVShow = manager.AddShow("Second", "UK", "Sport", 0, 0, "MTWTFSS", "20:00", "00:00", "link", "", large, small)
        ' A second AddShow with the same link returns the existing show instead of adding one.
        Assert.AreSame(first, again)
        ' the channel keeps its name, type, tab and player, and takes the new country and schedule
        Assert.AreEqual("First|UK|News|1|2|MTWTFSS|20|0|0|link|uk.jpg", Describe(first))
        Assert.AreNotSame(first, manager.AddShow("Other", "FR", "News", 1, 0, "", "", "", "other", "", large, small))
        ' Only the different link added a show, so two remain.
        Assert.AreEqual(2, manager.tvShows.Count)
    End Sub

    <Test> Sub PlayCurrentLinkChoosesThePlayer()
        Dim lv As New ListView
        Dim host As New Form
        host.Controls.Add(lv)
        host.Show()
        For Each iPlayer As Integer In {0, 3}
            lv.Items.Add(manager.AddShow("S", "", "", 1, iPlayer, "", "", "", "link" & iPlayer, "", large, small).GetListViewItem())
        Next
        ' The player scripts are given relative to the repo root, which Reset made the current
        ' directory; index 1 makes VideoPlayer the default.
        manager.SetVideoPlayers(New List(Of String) From {"stubs/MediaPlayer.sh", "stubs/VideoPlayer.sh"}, 1)
        lv.Items(0).Selected = True
        manager.PlayCurrentLink(lv)         'player 0 is the default one
        Assert.AreEqual({"VideoPlayer link0"}, Played(1))
        lv.Items(0).Selected = False
        lv.Items(1).Selected = True
        manager.PlayCurrentLink(lv)         'one past the list falls back to the first
        Assert.AreEqual({"VideoPlayer link0", "MediaPlayer link3"}, Played(2))
        manager.SetVideoPlayers(New List(Of String), 0)
        manager.PlayCurrentLink(lv)
        ' With no players set, nothing is played, so Played waits out its 100 polls and still
        ' finds two lines.
        Assert.AreEqual(2, Played(3).Length)
        host.Close()
    End Sub

    <Test> Sub SetLangFallsBackToEnglish()
        Dim lang As New MsgLang
        For Each iCode As Integer In {0, -1, 7, 8}
            ' Setting Portuguese first shows that the fallback picks English rather than keeping
            ' the previous language.
            lang.SetLang(MsgLang.LNG.PORTUGUESE)
            lang.SetLang(iCode)
            ' Codes 0 and -1 lie below the list and 7 and 8 above it; each gives code 1 and
            ' English texts.
            Assert.AreEqual({"1", "Exit"}, {lang.GetLangCode().ToString(), lang.GetMessage(MsgLang.MSG.MENU_EXIT)}, "code " & iCode)
        Next
    End Sub

    <Test> Sub AnIconFileIsLoadedOnceAndFoundByName()
        Dim sIcon As String = IO.Path.Combine(IO.Path.GetTempPath(), "rules-icon.png")
        Using b As New Bitmap(8, 8)
            b.Save(sIcon, Imaging.ImageFormat.Png)
        End Using
        Dim first As TVShowsManager.TVShow = Show("", "", "", "a", sIcon)
        Dim again As TVShowsManager.TVShow = Show("", "", "", "b", sIcon)
        ' The same file path loads its image once into each list, after the leading image, so both
        ' shows use index 1 and each list holds 2 images.
        Assert.AreEqual({1, 1, 2, 2}, {first.iIcon, again.iIcon, large.Images.Count, small.Images.Count})
    End Sub
End Class
