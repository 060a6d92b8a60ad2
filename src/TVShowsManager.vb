' Loads TV channel entries from an XML list into ListViews, keeps them in tvShows, and writes the
' items shown in the lists back to XML. It also starts a video player on the selected channel's
' link. ReadChannels optionally calls ReadTabNames, then AddShow for each Channel element; AddShow
' builds a TVShow, whose constructor resolves an icon into the given image lists and the shared
' sImageListNames. Each ListViewItem's Tag holds the show's index in tvShows, and
' WriteSelectedChannels and PlayCurrentLink use it to find the show. GetShowDate reads the shared
' cLang, so a manager must be constructed first, and it fills sLink, which PlayCurrentLink passes
' to the player.
Imports System.Xml
Imports System.IO

Public Class TVShowsManager
    ''' <summary>
    ''' One channel entry. sParse is the link template, in which text between a pair of '*' is a
    ''' date format token, and sLink is the link built from it for the latest broadcast.
    ''' </summary>
    Public Class TVShow
        Public sName As String
        Public sCountry As String
        Public sType As String
        ''' <summary>
        ''' Group 0 means the show was read without tabs; otherwise it is the 1-based tab number.
        ''' </summary>
        Public iGroup As Integer
        ''' <summary>
        ''' Index into the ListView image lists, or 0 when no icon bitmap could be loaded.
        ''' </summary>
        Public iIcon As Integer
        Public sParse As String
        Public sLink As String
        ''' <summary>
        ''' Seven characters, Monday first, where '-' marks a day without a broadcast; an empty
        ''' string means no schedule.
        ''' </summary>
        Public sDays As String
        Public iHour As Integer
        Public iMinute As Integer
        ''' <summary>
        ''' Minutes after the air time before a broadcast counts as available, parsed from an
        ''' "hh:mm" value.
        ''' </summary>
        Public iReady As Integer
        Public sIconShortName As String
        Public iPlayer As Integer
        ''' <summary>
        ''' Position of this show in tvShows, stored in the ListViewItem Tag so later lookups index
        ''' tvShows directly.
        ''' </summary>
        Public iShowIndex As Integer

        Public Sub New(ByVal _iIndex As Integer, ByVal _sName As String, ByVal _sCountry As String, ByVal _sType As String, ByVal _iGroup As Integer, ByVal _iPlayer As Integer, ByVal _sDays As String, ByVal _sTime As String, ByVal _sReady As String, ByVal _sParse As String, ByRef sIconName As String, ByRef iImageListLarge As ImageList, ByRef iImageListSmall As ImageList)
            sName = _sName
            sCountry = _sCountry
            iGroup = _iGroup
            sType = _sType
            sDays = _sDays
            iPlayer = _iPlayer
            ' Time and availability are parsed only for shows with a seven-day schedule, so others
            ' keep 0 in all three. For example, a time of "20:45" gives 20 and 45, and an
            ' availability of "01:30" gives 1 * 60 + 30 = 90 minutes.
            If Len(_sDays) = 7 Then
                iHour = Int(Val(Mid(_sTime, 1, 2)))
                iMinute = Int(Val(Mid(_sTime, 4, 2)))
                iReady = Int(Val(Mid(_sReady, 1, 2)) * 60) + Val(Mid(_sReady, 4, 2))
            End If
            sParse = _sParse
            sLink = sParse
            iShowIndex = _iIndex
            iIcon = 0
            ' Keeps the text after the last backslash, for example "C:\Icons\abc.png" becomes
            ' "abc.png". With no backslash InStrRev returns 0, so the whole name is kept.
            sIconShortName = Mid(sIconName, InStrRev(sIconName, "\") + 1)
            If sIconShortName = "" Then
                ' A channel without an icon falls back to its country, for example "UK" gives
                ' "uk.jpg".
                sIconShortName = sCountry.ToLower & ".jpg"
            End If
            ' A match at name index i gives image index i + 1, which agrees with the Count - 1
            ' used after adding only while the image lists hold one more image than
            ' sImageListNames has names.
            For i As Integer = 0 To sImageListNames.Count - 1
                If sImageListNames(i) = sIconShortName Then
                    iIcon = i + 1
                    Exit For
                End If
            Next
            ' An embedded resource named after the assembly and the lower-cased short name is
            ' tried first, and the file path only when no such resource exists.
            If iIcon = 0 Then
                Dim Bmp As Bitmap = Nothing
                Dim iAssembly As System.Reflection.Assembly = System.Reflection.Assembly.GetExecutingAssembly()
                Dim sAssemblyName As String = iAssembly.GetName().Name
                Dim MyStream As Stream = iAssembly.GetManifestResourceStream(sAssemblyName & "." & sIconShortName.ToLower)
                If Not (MyStream Is Nothing) Then
                    Bmp = New Bitmap(MyStream)
                    MyStream.Close()
                End If
                If Bmp Is Nothing Then
                    If File.Exists(sIconName) Then
                        Bmp = New Bitmap(sIconName)
                    End If
                End If
                ' The bitmap goes into both lists, and the name is recorded only after both adds
                ' succeed. If the second add fails, the loop removes the extra small image so both
                ' lists keep the same length and later indexes stay aligned.
                If Not Bmp Is Nothing Then
                    Try
                        iImageListSmall.Images.Add(Bmp)
                        iImageListLarge.Images.Add(Bmp)
                        iIcon = iImageListLarge.Images.Count - 1
                        sImageListNames.Add(sIconShortName)
                    Catch ex As Exception
                        While iImageListSmall.Images.Count > iImageListLarge.Images.Count
                            iImageListSmall.Images.RemoveAt(iImageListSmall.Images.Count - 1)
                        End While
                    End Try
                End If
            End If
        End Sub


        ''' <summary>
        ''' Builds the ListView row: name, type, and an empty third column, with the Tag holding the
        ''' tvShows index.
        ''' </summary>
        Public Function GetListViewItem() As ListViewItem
            Dim lvItem As New ListViewItem(sName)
            lvItem.Tag = iShowIndex
            lvItem.SubItems.Add(sType)
            lvItem.SubItems.Add("")
            lvItem.ImageIndex = iIcon
            lvItem.ForeColor = GetForeColor(True)
            Return lvItem
        End Function
        ''' <summary>
        ''' Dark red marks shows with a schedule or a date template, and black marks plain links.
        ''' Both become dark gray when the group is not ignored and is non-zero. GetListViewItem
        ''' passes True, so its rows are never gray.
        ''' </summary>
        Public Function GetForeColor(ByVal bIgnoreGroup As Boolean) As Color
            Dim lColor As Color = Color.Black
            If InStr(sParse, "*") > 0 Or iHour + iMinute + iReady <> 0 Then
                If bIgnoreGroup Or iGroup = 0 Then
                    lColor = Color.DarkRed
                Else
                    lColor = Color.DarkGray
                End If
            Else
                If bIgnoreGroup Or iGroup = 0 Then
                    lColor = Color.Black
                Else
                    lColor = Color.DarkGray
                End If
            End If
            Return lColor
        End Function

        ''' <summary>
        ''' Finds the latest broadcast that is already available and returns a label for it: TODAY,
        ''' YESTERDAY, a short date, or LIVE. Along the way it rebuilds sLink from sParse for that
        ''' broadcast's date.
        ''' </summary>
        Public Function GetShowDate(ByVal dDate As DateTime) As String
            Dim sText As String

            ' A scheduled show without '*' tokens is dated from the current time instead of the
            ' passed date.
            If InStr(sParse, "*") = 0 And iHour + iMinute + iReady <> 0 Then
                dDate = Now()
            End If
            ' The air time placed on the chosen day. The day-of-week index below is computed from
            ' this value.
            Dim dCurrent As New DateTime(dDate.Year, dDate.Month, dDate.Day, iHour, iMinute, 0)
            Dim iDay As Integer
            sText = cLang.GetMessage(MsgLang.MSG.TODAY)
            ' Reset first, so a show without a schedule ends with the raw template as its link.
            sLink = sParse
            ' Index iDay into sDays runs from Monday=0 to Sunday=6, since (DayOfWeek + 6) Mod 7
            ' maps Sunday 0 to 6 and Monday 1 to 0. Any character other than '-' marks a
            ' running day. Seven '-' (no running day) are taken as no schedule.
            If Len(sDays) = 7 And sDays <> "-------" Then
                'Monday=0
                iDay = (dCurrent.DayOfWeek + 6) Mod 7

                ' If today is not a running day, or today's broadcast plus iReady minutes is still
                ' in the future, the search steps back to an earlier running day. For example,
                ' with broadcasts on Monday, Wednesday and Friday, on Tuesday the search steps
                ' back from Tuesday to Monday.
                If sDays(iDay) = "-" Or Now < dCurrent.AddMinutes(iReady) Then

                    dCurrent = dCurrent.AddDays(-1)
                    iDay = (dCurrent.DayOfWeek + 6) Mod 7
                    ' This loop ends on a day whose character is not '-', and sDays has one.
                    While sDays(iDay) = "-"
                        dCurrent = dCurrent.AddDays(-1)
                        iDay = (dCurrent.DayOfWeek + 6) Mod 7
                    End While
                End If

                sLink = ""

                ' iStop is where the next search starts. iStoped is the position of the last
                ' closing '*' used, so literal text is copied from just after it.
                Dim iStart As Integer = 0
                Dim iStop As Integer = 0
                Dim iStoped As Integer = 0
                While True
                    ' For example, "show_*dd-1*.mp4" with dCurrent on the 10th becomes
                    ' "show_09.mp4".
                    iStart = InStr(iStop + 1, sParse, "*")
                    If iStart <= 0 Then Exit While
                    iStop = InStr(iStart + 1, sParse, "*")
                    ' An unpaired '*' or an empty "**" ends the scan, and the rest is copied as is.
                    If iStop <= iStart + 1 Then Exit While
                    sLink &= Mid(sParse, iStoped + 1, iStart - iStoped - 1)
                    Dim sString As String = Mid(sParse, iStart + 1, iStop - iStart - 1)
                    ' A token with a sign is an offset token: the first two characters (four for
                    ' "yyyy") are the format, and the rest is an offset passed through Val. For
                    ' example, "MM+1" formats the month after dCurrent. A signed token with any
                    ' other prefix adds nothing to the link.
                    If InStr(sString, "+") Or InStr(sString, "-") > 0 Then
                        If Left(sString, 2) = "dd" Then
                            sLink &= Format(dCurrent.AddDays(Val(Mid(sString, 3))), Mid(sString, 1, 2))
                        End If
                        If Left(sString, 2) = "MM" Then
                            sLink &= Format(dCurrent.AddMonths(Val(Mid(sString, 3))), Mid(sString, 1, 2))
                        End If
                        ' The "yyyy" check keeps a four-digit year token from also being handled
                        ' here as a two-digit one.
                        If Left(sString, 2) = "yy" And Left(sString, 4) <> "yyyy" Then
                            sLink &= Format(dCurrent.AddYears(Val(Mid(sString, 3))), Mid(sString, 1, 2))
                        End If
                        If Left(sString, 4) = "yyyy" Then
                            sLink &= Format(dCurrent.AddYears(Val(Mid(sString, 5))), Mid(sString, 1, 4))
                        End If
                    Else
                        ' A token without a sign is used directly as a date format on dCurrent,
                        ' for example "yyyyMMdd".
                        sLink &= Format(dCurrent, sString)
                    End If

                    ' The next literal segment starts after this token's closing '*'.
                    iStoped = iStop
                End While
                ' Appends the text after the last token. With no tokens iStoped is 0, so all of
                ' sParse is copied.
                sLink &= Mid(sParse, iStoped + 1, Len(sParse) - iStoped)
                ' YESTERDAY when the latest broadcast was yesterday, the short date when it
                ' was earlier, and TODAY stays when it falls today.
                If dCurrent.AddDays(1).Date = Now.Date Then sText = cLang.GetMessage(MsgLang.MSG.YESTERDAY)
                ' Shows from before yesterday get a day/month/two-digit-year label instead of a
                ' word.
                If dCurrent.AddDays(1) < Now.Date Then sText = Format(dCurrent, "dd/MM/yy")
            Else
                ' LIVE for shows without a seven-day schedule, whose sLink is then the
                ' raw template.
                sText = cLang.GetMessage(MsgLang.MSG.LIVE)
            End If
            Return sText
        End Function
    End Class

    ''' <summary>
    ''' List of player executables, indexed from 0. It must be set through SetVideoPlayers before
    ''' PlayCurrentLink is called.
    ''' </summary>
    Private sVideoPlayers As List(Of String)
    Private iDefaultPlayer As Integer
    ''' <summary>
    ''' Shared, so the TVShow methods can use it. Each new manager replaces the language used by all
    ''' shows.
    ''' </summary>
    Private Shared cLang As MsgLang
    Private bIsDirty As Boolean

    ''' <summary>
    ''' A show's position in this list is its iShowIndex and the Tag of its ListView rows.
    ''' </summary>
    Public tvShows As New List(Of TVShow)
    Public sTabNames As New List(Of String)
    ''' <summary>
    ''' Shared with TVShow and kept in step with the image lists. Name index i refers to image index
    ''' i + 1.
    ''' </summary>
    Private Shared sImageListNames As New List(Of String)

    Public Sub New(ByRef _cLang As MsgLang)
        cLang = _cLang
    End Sub
    Public Function GetApplicationPath() As String
        Return Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().Location)
    End Function

    ''' <summary>
    ''' The new show gets index tvShows.Count, which is correct only when it is appended. If an
    ''' existing show has the same sParse, that show gets the new icon, country, schedule and time
    ''' fields, keeps its own name, type, group and player, and is returned instead. Its row can
    ''' then appear more than once in the lists, with all copies pointing to one index.
    ''' </summary>
    Public Function AddShow(ByVal _sName As String, ByVal _sCountry As String, ByVal _sType As String, ByVal _iGroup As Integer, ByVal _iPlayer As Integer, ByVal _sDays As String, ByVal _sTime As String, ByVal _sReady As String, ByVal _sParse As String, ByRef sIconName As String, ByRef iImageListLarge As ImageList, ByRef iImageListSmall As ImageList) As TVShow
        Dim tvShow As New TVShow(tvShows.Count, _sName, _sCountry, _sType, _iGroup, _iPlayer, _sDays, _sTime, _sReady, _sParse, sIconName, iImageListLarge, iImageListSmall)
        Dim bFound As Boolean = False

        For Each cShow As TVShow In tvShows
            If cShow.sParse = tvShow.sParse Then
                cShow.iIcon = tvShow.iIcon
                cShow.sCountry = tvShow.sCountry
                cShow.sIconShortName = tvShow.sIconShortName
                cShow.sDays = tvShow.sDays
                cShow.iReady = tvShow.iReady
                cShow.iHour = tvShow.iHour
                cShow.iMinute = tvShow.iMinute

                tvShow = cShow
                bFound = True
                Exit For
            End If
        Next
        If Not bFound Then tvShows.Add(tvShow)

        Return tvShow

    End Function

    ''' <summary>
    ''' Emptying the shared name list means later icon lookups find no match, so icons are loaded
    ''' and added to the image lists again.
    ''' </summary>
    Public Sub Clear()
        tvShows.Clear()
        sTabNames.Clear()
        sImageListNames.Clear()
    End Sub
    ''' <summary>
    ''' WriteSelectedChannels sets the flag back to False after saving.
    ''' </summary>
    Public Sub SetDirty(ByVal bDirty As Boolean)
        bIsDirty = bDirty
    End Sub
    Public Function GetDirty() As Boolean
        Return bIsDirty
    End Function

    Public Function GetCLang() As MsgLang
        Return cLang
    End Function

    ''' <summary>
    ''' Fills sTabNames with the default numbers "1", "2", and so on, one per ListView, then
    ''' replaces them with Name attributes from TabNameN elements. It returns False without reading
    ''' when the file is missing, and ReadChannels then stops.
    ''' </summary>
    Private Function ReadTabNames(ByVal sFileName As String, ByRef lvList As List(Of ListView)) As Boolean


        Dim iTab As Integer
        Dim sName As String
        Dim sFullPath As String = GetApplicationPath() & "\" & sFileName & ".xml"


        For i As Integer = 1 To lvList.Count

            If sTabNames.Count < i Then sTabNames.Add("")
            ' Stores the tab number as text. That text marks a tab that has not yet been named.
            sTabNames(i - 1) = i

        Next

        If File.Exists(sFullPath) Then

            Dim reader As New XmlTextReader(sFullPath)

            Try

                While reader.Read()

                    ' Select case data based on the node type.
                    Select Case reader.NodeType
                        Case XmlNodeType.Element
                            sName = reader.Name
                            ' Only names exactly eight characters long are accepted, so tabs 1 to
                            ' 9 can be named and "TabName10" is ignored.
                            If Mid(sName, 1, 7).ToLower = "tabname" And Len(sName) = 8 Then
                                iTab = Val(Mid(sName, 8))
                                If iTab >= 1 And iTab <= lvList.Count Then
                                    ' A tab that still holds its number has not been named yet.
                                    ' Otherwise an earlier element already named it, and this
                                    ' element is reported as a duplicate.
                                    If sTabNames(iTab - 1) = iTab Then
                                        If reader.HasAttributes Then
                                            While reader.MoveToNextAttribute()
                                                If reader.Name = "Name" Then
                                                    sTabNames(iTab - 1) = reader.Value
                                                End If
                                            End While
                                        End If
                                    Else
                                        MsgBox("Error , Duplicate Tab: " & sName)
                                    End If
                                End If
                            End If

                    End Select

                End While
            Catch exp As Exception

                ' A parse error stops reading, and tab names read before it are kept.
                MsgBox("Error in File : " & sFileName & ".xml" & vbCr & exp.Message)

            End Try
            reader.Close()

            For i As Integer = 1 To lvList.Count
                ' A Name attribute that was present but empty falls back to the tab number.
                If sTabNames(i - 1) = "" Then sTabNames(i - 1) = Format(i, "0")
            Next

            Return True
        End If

        Return False
    End Function

    ''' <summary>
    ''' Reads Channel elements from the given XML file beside the executable, or from
    ''' "WebTVList(example)" when that file is missing. With bParseInTabs, each channel goes to the
    ''' ListView of its Tab value; otherwise all go to the first list with group 0.
    ''' </summary>
    Public Sub ReadChannels(ByVal sFileName As String, ByRef lvList As List(Of ListView), ByVal bClearList As Boolean, ByVal bParseInTabs As Boolean)
        Cursor.Current = Cursors.WaitCursor
        Dim iGroup As Integer
        Dim iPlayer As Integer
        Dim sName As String
        Dim sValue As String
        Dim sAttribute As String
        Dim sFullPath As String = GetApplicationPath()
        Dim sTime, sReady, sDateEnable, sLink, sCountry, sIcon, sType As String

        Dim sXMLFileName As String = sFullPath & "\" & sFileName & ".xml"
        If Not File.Exists(sXMLFileName) Then
            sFileName = "WebTVList(example)"
            sXMLFileName = sFullPath & "\" & sFileName & ".xml"

        End If
        If bParseInTabs Then
            If Not ReadTabNames(sFileName, lvList) Then
                Exit Sub
            End If
        End If

        Dim tvShow As TVShow

        If bClearList Then
            For i As Integer = 1 To lvList.Count
                lvList(i - 1).Items.Clear()
            Next

        End If

        If File.Exists(sXMLFileName) Then
            Dim reader As New XmlTextReader(sXMLFileName)

            Try

                While reader.Read()

                    ' Select case data based on the node type.
                    Select Case reader.NodeType

                        Case XmlNodeType.Element
                            If reader.Name.ToLower = "channel" Then
                                If reader.HasAttributes Then
                                    ' Defaults are reset for each element, so attributes of one
                                    ' channel never carry over to the next.
                                    sName = "Unknown"
                                    sCountry = ""
                                    sReady = "00:00"
                                    sTime = "00:00"
                                    sDateEnable = ""
                                    sLink = ""
                                    sIcon = ""
                                    sType = ""
                                    iGroup = 0
                                    iPlayer = 0
                                    While reader.MoveToNextAttribute()
                                        sAttribute = reader.Name
                                        sValue = reader.Value

                                        Select Case sAttribute
                                            Case "Tab"
                                                iGroup = Val(sValue)
                                            Case "Type"
                                                sType = sValue
                                            Case "Name"
                                                sName = sValue
                                            Case "Country"
                                                sCountry = sValue
                                            Case "RunningDays"
                                                ' Values that are not exactly seven characters are
                                                ' ignored, leaving the show without a schedule, so
                                                ' GetShowDate labels it LIVE.
                                                If Len(sValue) = 7 Then sDateEnable = sValue
                                            Case "Time"
                                                sTime = sValue
                                            Case "Availability"
                                                ' Availability must be exactly "hh:mm", otherwise
                                                ' "00:00" stays.
                                                If Len(sValue) = 5 Then sReady = sValue
                                            Case "Link"
                                                sLink = sValue
                                            Case "Player"
                                                iPlayer = Val(sValue)
                                            Case "Icon"
                                                ' A bare file name is looked up in the "Channel
                                                ' Icons" folder beside the executable. A value
                                                ' containing a backslash is used as a path.
                                                If InStr(sValue, "\") = 0 Then
                                                    sIcon = sFullPath & "\Channel Icons\" & sValue
                                                Else
                                                    sIcon = sValue
                                                End If
                                        End Select
                                    End While
                                    If bParseInTabs Then
                                        ' Channels with a missing or out-of-range Tab are skipped
                                        ' in tab mode, because Tab defaults to 0.
                                        If iGroup >= 1 And iGroup <= lvList.Count Then

                                            tvShow = AddShow(sName, sCountry, sType, iGroup, iPlayer, sDateEnable, sTime, sReady, sLink, sIcon, lvList(iGroup - 1).LargeImageList, lvList(iGroup - 1).SmallImageList)
                                            lvList(iGroup - 1).Items.Add(tvShow.GetListViewItem)
                                        End If
                                    Else
                                        tvShow = AddShow(sName, sCountry, sType, 0, iPlayer, sDateEnable, sTime, sReady, sLink, sIcon, lvList(0).LargeImageList, lvList(0).SmallImageList)
                                        lvList(0).Items.Add(tvShow.GetListViewItem)
                                    End If

                                End If
                            End If


                    End Select

                End While
            Catch exp As Exception

                ' A parse error stops reading, and channels already added stay in the lists.
                MsgBox("Error in File : " & sFileName & ".xml" & vbCr & exp.Message)

            End Try
            reader.Close()
        End If
        Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' Saves the tab names and then every row of every ListView as a Channel element, finding each
    ''' show through the row's Tag. sTabNames must hold at least one entry per list, as ReadTabNames
    ''' ensures. Attributes left at their default are omitted, so ReadChannels restores the same
    ''' values from its defaults.
    ''' </summary>
    Public Sub WriteSelectedChannels(ByVal sFileName As String, ByRef lvList As List(Of ListView))
        Cursor.Current = Cursors.WaitCursor
        Dim iTab As Integer
        Dim lvItem As ListViewItem

        Dim sFullPath As String = Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().Location)
        Dim fileName As String = sFullPath & "\" & sFileName & ".xml"
        Dim tvShow As TVShow

        ' The StreamWriter replaces any existing file with this name.
        Dim writer As New Xml.XmlTextWriter(New StreamWriter(fileName))
        writer.Formatting = Formatting.Indented

        ' Create the document.
        writer.WriteStartElement("WebTVList")
        For i As Integer = 1 To lvList.Count
            writer.WriteStartElement("TabName" & i)
            writer.WriteAttributeString("Name", sTabNames(i - 1))
            writer.WriteEndElement()

        Next
        For iTab = 1 To lvList.Count

            For Each lvItem In lvList(iTab - 1).Items

                writer.WriteStartElement("Channel")
                tvShow = tvShows(CInt(lvItem.Tag))
                If tvShow.iGroup <> 0 Then
                    writer.WriteAttributeString("Tab", tvShow.iGroup)
                End If
                If tvShow.sCountry <> "" Then
                    writer.WriteAttributeString("Country", tvShow.sCountry)
                End If
                If tvShow.sName <> "" Then
                    writer.WriteAttributeString("Name", tvShow.sName)
                End If
                If tvShow.sType <> "" Then
                    writer.WriteAttributeString("Type", tvShow.sType)
                End If
                If tvShow.iPlayer <> 0 Then
                    writer.WriteAttributeString("Player", tvShow.iPlayer.ToString)
                End If
                If tvShow.sDays <> "" Then
                    writer.WriteAttributeString("RunningDays", tvShow.sDays)
                End If
                If tvShow.iHour <> 0 Or tvShow.iMinute <> 0 Then
                    ' Time is written only when it is not midnight, because ReadChannels defaults
                    ' to "00:00".
                    writer.WriteAttributeString("Time", Format(tvShow.iHour, "00") & ":" & Format(tvShow.iMinute, "00"))
                End If
                If tvShow.iReady <> 0 Then
                    ' Minutes are turned back into "hh:mm", for example 90 becomes "01:30".
                    writer.WriteAttributeString("Availability", Format(tvShow.iReady \ 60, "00") & ":" & Format(tvShow.iReady Mod 60, "00"))
                End If
                writer.WriteAttributeString("Link", tvShow.sParse)
                ' Only the short name is saved, which ReadChannels then looks up in the "Channel
                ' Icons" folder.
                writer.WriteAttributeString("Icon", tvShow.sIconShortName)
                writer.WriteEndElement()


            Next
        Next
        ' Closes the WebTVList root element opened at the start.
        writer.WriteFullEndElement()
        writer.Close()
        Cursor.Current = Cursors.Default
        bIsDirty = False  ' if it was dirty, not anymore
    End Sub

    ''' <summary>
    ''' iDefault is a zero-based index into the players list.
    ''' </summary>
    Public Sub SetVideoPlayers(ByRef _sPlayers As List(Of String), ByRef iDefault As Integer)
        sVideoPlayers = _sPlayers
        iDefaultPlayer = iDefault
    End Sub
    ''' <summary>
    ''' Starts the first selected row's show with its sLink, which holds the raw template until
    ''' GetShowDate has built it. Player numbers are 1-based, and 0 means the default player. For
    ''' example, with a default of 1 a show with player 0 uses number 2, and with 3 players a show
    ''' with player 5 falls back to number 1.
    ''' </summary>
    Public Sub PlayCurrentLink(ByRef lvList As ListView)
        If lvList.SelectedIndices.Count > 0 Then

            Dim iPlayer As Integer
            Dim iIndex As Integer = lvList.Items(lvList.SelectedIndices(0)).Tag


            iPlayer = tvShows(iIndex).iPlayer
            If iPlayer = 0 Then iPlayer = iDefaultPlayer + 1
            If iPlayer > sVideoPlayers.Count Then iPlayer = 1
            ' Nothing starts when no players are configured.
            If iPlayer <= sVideoPlayers.Count Then
                Dim sPath As String = sVideoPlayers(iPlayer - 1)
                Try
                    System.Diagnostics.Process.Start(sPath, tvShows(iIndex).sLink)

                Catch ex As Exception
                    ' Any failure to start the process is reported as a missing player.
                    MsgBox("Player not found !")
                End Try
            End If
        End If
    End Sub

End Class
