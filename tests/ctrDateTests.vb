Imports System.Reflection
Imports CRUFLPgDateConvert
Imports ctrlDate

' Each test puts a ctrDate in a GroupBox on a form, as a host does, and works it through the
' events a user raises: a double-click on the box, clicks on the picker's parts, the focus leaving.
Public Class ctrDateTests
    Implements IDisposable

    Private ReadOnly frmHost As New Form With {.ClientSize = New Size(420, 420)}
    Private ReadOnly grpHost As New GroupBox With {.Location = New Point(20, 30), .Size = New Size(130, 50)}
    Private ReadOnly txtOther As New TextBox With {.Location = New Point(300, 20)}
    ''' <summary>
    ''' The control sits at (10, 20) inside a box at (20, 30), so once the picker lifts it onto the
    ''' form its corner should be at (30, 50), as DoubleClickOpensTheMonthOfTheBoxOnTheForm expects.
    ''' </summary>
    Private ReadOnly ctl As New ctrDate With {.Location = New Point(10, 20)}
    Private ReadOnly objConv As New clsDateConvertClass

    ''' <summary>
    ''' Each test builds its own form, box and control here, and Dispose takes the form down with
    ''' all of its children.
    ''' </summary>
    Public Sub New()
        grpHost.Controls.Add(ctl)
        frmHost.Controls.Add(grpHost)
        frmHost.Controls.Add(txtOther)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        frmHost.Dispose()
    End Sub

    Private Sub ShowHost()
        frmHost.Show()
        ' DoEvents runs the queued messages so that the control's load handling is done before a
        ' test reads its state.
        Application.DoEvents()
    End Sub

    Private Function Part(ByVal strName As String) As Control
        ' Searches nested children too and takes the first control of that name; a name that is
        ' not there throws when index 0 is read.
        Return ctl.Controls.Find(strName, True)(0)
    End Function

    Private ReadOnly Property Grid() As AxMSFlexGridLib.AxMSFlexGrid
        Get
            Return Part("AxMSFlexGrid1")
        End Get
    End Property

    Private Shared Sub Raise(ByVal objCtl As Control, ByVal strMethod As String, ByVal e As EventArgs)
        ' The On* methods are protected, so reflection calls them to stand in for real mouse and
        ' keyboard input.
        objCtl.GetType().GetMethod(strMethod, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(objCtl, New Object() {e})
    End Sub

    Private Sub OpenPicker()
        Raise(Part("txtDate"), "OnDoubleClick", EventArgs.Empty)
        Application.DoEvents()
    End Sub

    ' Clicks the middle of a grid cell; rows are 280 twips high and columns 380 wide.
    Private Sub ClickCell(ByVal cell As Point)
        ' Worked example for cell (2, 3): x = (760 + 190) \ 15 = 63 and y = (840 + 140) \ 15 = 65.
        ' The stub's edges put column 2 at pixels 50 to 76 and row 3 at 56 to 74, so the point
        ' lands inside the cell.
        Raise(Grid, "OnMouseClick", New MouseEventArgs(MouseButtons.Left, 1, (cell.X * 380 + 190) \ 15, (cell.Y * 280 + 140) \ 15, 0))
    End Sub

    ' The grid cell (column, row) that shows the day, or Nothing.
    Private Function FindDay(ByVal strDay As String) As Point?
        ' Starts at row 1 to skip the header row of weekday names, and returns the first cell
        ' whose text matches.
        For r As Integer = 1 To Grid.Rows - 1
            For c As Integer = 0 To Grid.Cols - 1
                If Grid.TextMatrix(r, c) = strDay Then Return New Point(c, r)
            Next
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Counts 1, 2, 3 … until a number is missing, so blank cells are ignored and the result is the
    ''' length of the month on screen.
    ''' </summary>
    Private Function DaysShown() As Integer
        Dim n As Integer = 1
        Do While FindDay(CStr(n)).HasValue
            n += 1
        Loop
        Return n - 1
    End Function

    Private Function CellColor(ByVal cell As Point) As Integer
        Using bmp As New Bitmap(Grid.Width, Grid.Height)
            Grid.DrawToBitmap(bmp, New Rectangle(0, 0, Grid.Width, Grid.Height))
            ' Reads the pixel 3 px in from the cell's top-left corner, which is past the gray
            ' border drawn by the grid. For cell (1, 2) that is (25 + 3, 37 + 3).
            Return bmp.GetPixel((cell.X * 380) \ 15 + 3, (cell.Y * 280) \ 15 + 3).ToArgb
        End Using
    End Function

    Private Sub AssertClosed()
        ' Once the picker is closed, the control is back in the box at its first place and has
        ' shrunk to the size of the text box.
        Assert.Same(grpHost, ctl.Parent)
        Assert.Equal(New Rectangle(New Point(10, 20), Part("txtDate").Size), ctl.Bounds)
    End Sub

    <Fact>
    Public Sub ShowsTodayOnLoad()
        ShowHost()
        ' CStr(Now) carries the time of day as well, which the converter drops.
        Assert.Equal(objConv.ConvertGreg2Eth(CStr(Now)), ctl.DateText)
        Dim ctlGreg As New ctrDate With {.GregMode = True}
        frmHost.Controls.Add(ctlGreg)
        ' The second control is added after the form is shown, so DoEvents has to run again before
        ' its text is read.
        Application.DoEvents()
        Assert.Equal(Today.ToShortDateString, ctlGreg.DateText)
    End Sub

    <Fact>
    Public Sub DoubleClickOpensTheMonthOfTheBoxOnTheForm()
        ShowHost()
        Dim strToday() As String = Split(objConv.ConvertGreg2Eth(CStr(Now)), "/")
        ' Picks a day other than today, so the selected-day colour and the today colour fall on
        ' different cells.
        Dim strDay As String = If(strToday(0) = "1", "2", "1")
        ctl.selectedEthValue = strDay & "/" & strToday(1) & "/" & strToday(2)
        OpenPicker()
        Assert.Same(frmHost, ctl.Parent)
        Assert.Equal(New Rectangle(30, 50, 195, 210), ctl.Bounds)
        Assert.True(Part("Frame1").Visible)
        Assert.False(Part("MonthView1").Visible)
        ' The combo box is zero-based, so Ethiopian month m sits at index m - 1.
        Assert.Equal(CInt(strToday(1)) - 1, CType(Part("cmbmonthsamh"), ComboBox).SelectedIndex)
        Assert.Equal(strToday(2), Part("lblYear").Text)
        Dim dtFirst As Date = CDate(objConv.convertEth2Greg("1/" & strToday(1) & "/" & strToday(2)))
        ' Weekday with Monday first gives 1 to 7, so columns run Monday to Sunday and day 1 always
        ' falls in row 1.
        Assert.Equal(New Point(Weekday(dtFirst, FirstDayOfWeek.Monday) - 1, 1), FindDay("1").Value)
        ' Violet marks the day in the box and Thistle marks today.
        Assert.Equal(Color.Violet.ToArgb, CellColor(FindDay(strDay).Value))
        Assert.Equal(Color.Thistle.ToArgb, CellColor(FindDay(strToday(0)).Value))
        ' Reopened after browsing to another month and year and leaving, it shows the box's month again.
        CType(Part("cmdUp"), Button).PerformClick()
        CType(Part("cmdNext"), Button).PerformClick()
        ' Moving the focus away closes the picker, and reopening it must go back to the box's
        ' month, not the one browsed to.
        txtOther.Focus()
        Application.DoEvents()
        OpenPicker()
        Assert.Equal(strToday(2), Part("lblYear").Text)
        Assert.Equal(New Point(Weekday(dtFirst, FirstDayOfWeek.Monday) - 1, 1), FindDay("1").Value)
        Assert.Equal(Color.Violet.ToArgb, CellColor(FindDay(strDay).Value))
    End Sub

    <Fact>
    Public Sub OpenedPickerStaysInsideTheForm()
        ' The box's control ends up at (260, 370), and a 195 by 210 picker opened there would
        ' reach past the 420 by 420 client area, so the picker has to be moved back inside.
        grpHost.Location = New Point(250, 350)
        Dim ctlOnForm As New ctrDate With {.Location = New Point(250, 390)}
        frmHost.Controls.Add(ctlOnForm)
        ShowHost()
        OpenPicker()
        Assert.True(frmHost.ClientRectangle.Contains(ctl.Bounds), ctl.Bounds.ToString)
        Raise(ctlOnForm.Controls.Find("txtDate", True)(0), "OnDoubleClick", EventArgs.Empty)
        Assert.True(frmHost.ClientRectangle.Contains(ctlOnForm.Bounds), ctlOnForm.Bounds.ToString)
    End Sub

    <Fact>
    Public Sub BrowsesMonthsAndYearsWithMonth13Wrapping()
        ShowHost()
        ' 2019 Mod 4 = 3, so month 13 has 6 days. Next wraps to month 1 of 2020, which has 30
        ' days. Up to 2020, where 2020 Mod 4 = 0, gives 5 days.
        ctl.selectedEthValue = "5/13/2019"
        OpenPicker()
        Dim cmbMonth As ComboBox = Part("cmbmonthsamh")
        Assert.Equal(6, DaysShown())
        CType(Part("cmdNext"), Button).PerformClick()
        Assert.Equal({0, 2020, 30}, {cmbMonth.SelectedIndex, CInt(Part("lblYear").Text), DaysShown()})
        CType(Part("cmdBack"), Button).PerformClick()
        Assert.Equal({12, 2019, 6}, {cmbMonth.SelectedIndex, CInt(Part("lblYear").Text), DaysShown()})
        CType(Part("cmdUp"), Button).PerformClick()
        Assert.Equal({12, 2020, 5}, {cmbMonth.SelectedIndex, CInt(Part("lblYear").Text), DaysShown()})
        CType(Part("cmdDown"), Button).PerformClick()
        Assert.Equal({12, 2019, 6}, {cmbMonth.SelectedIndex, CInt(Part("lblYear").Text), DaysShown()})
        ' Where short dates are day/month/year, too.
        Dim ciHost As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        ' In en-GB short dates read day/month/year, which checks that the length of month 13 of
        ' 2020 does not depend on how Gregorian dates are ordered.
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("en-GB")
        Try
            CType(Part("cmdUp"), Button).PerformClick()
            Assert.Equal(5, DaysShown())
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = ciHost
        End Try
        CType(Part("cmdDown"), Button).PerformClick()
        ' Setting the index directly, rather than through a button, must also redraw month 2 of
        ' 2019.
        cmbMonth.SelectedIndex = 1
        Dim dtFirst As Date = CDate(objConv.convertEth2Greg("1/2/2019"))
        Assert.Equal(New Point(Weekday(dtFirst, FirstDayOfWeek.Monday) - 1, 1), FindDay("1").Value)
        Assert.Equal(30, DaysShown())
    End Sub

    <Fact>
    Public Sub ClickOnADayPutsItInTheBoxAndABlankCellEmptiesIt()
        ShowHost()
        ctl.selectedEthValue = "7/4/2019"
        OpenPicker()
        ClickCell(FindDay("14").Value)
        Assert.Equal("14/4/2019", ctl.DateText)
        AssertClosed()
        OpenPicker()
        ' Day 1 of month 4 of 2019 is Thursday 10 December 2026, which puts it in column 3, so
        ' cell (0, 1) is blank and clicking it must empty the box.
        ClickCell(New Point(0, 1))
        Assert.Equal("", ctl.DateText)
        AssertClosed()
    End Sub

    <Fact>
    Public Sub TodayLinkPicksToday()
        ShowHost()
        ctl.selectedEthValue = "7/4/2015"
        OpenPicker()
        ' The today link is a label, so its OnClick is raised directly.
        Raise(Part("lblDateToday"), "OnClick", EventArgs.Empty)
        Assert.Equal(objConv.ConvertGreg2Eth(CStr(Now)), ctl.DateText)
        AssertClosed()
    End Sub

    <Fact>
    Public Sub GregorianPickPutsTheDateInTheBox()
        ctl.GregMode = True
        ShowHost()
        OpenPicker()
        Dim mvGreg As AxMSComCtl2.AxMonthView = Part("MonthView1")
        Assert.True(mvGreg.Visible)
        Assert.Equal(Today, mvGreg.Value)
        mvGreg.SetDate(#1/7/2025#)
        ' The stub raises DateClick only from OnDateSelected, so the test calls that after setting
        ' the date.
        Raise(mvGreg, "OnDateSelected", New DateRangeEventArgs(#1/7/2025#, #1/7/2025#))
        Assert.Equal(#1/7/2025#, CDate(ctl.DateText))
        ' The Gregorian pick must also update the Ethiopian value: 7 January 2025 is 29/4/2017.
        Assert.Equal("29/4/2017", ctl.selectedEthValue)
        AssertClosed()
    End Sub

    <Fact>
    Public Sub OptionsSwitchCalendarsAndKeepAnEmptyDateEmpty()
        ShowHost()
        ctl.selectedEthValue = "7/4/2019"
        OpenPicker()
        CType(Part("optEnglish"), RadioButton).PerformClick()
        ' 7/4/2019 is 16 December 2026, so switching to the English option must show the same day
        ' in the other calendar.
        Assert.Equal(#12/16/2026#, CDate(ctl.DateText))
        Assert.True(Part("MonthView1").Visible)
        Assert.False(Part("Frame1").Visible)
        CType(Part("optAmharic"), RadioButton).PerformClick()
        Assert.Equal("7/4/2019", ctl.DateText)
        Assert.True(Part("Frame1").Visible)
        ' An emptied value must stay empty through both switches instead of turning into some
        ' default date.
        ctl.selectedEthValue = ""
        CType(Part("optEnglish"), RadioButton).PerformClick()
        Assert.Equal("", ctl.DateText)
        CType(Part("optAmharic"), RadioButton).PerformClick()
        Assert.Equal("", ctl.DateText)
    End Sub

    <Fact>
    Public Sub LeavingClosesThePicker()
        ShowHost()
        OpenPicker()
        Assert.Same(frmHost, ctl.Parent)
        txtOther.Focus()
        Application.DoEvents()
        AssertClosed()
    End Sub

    <Fact>
    Public Sub ValuesFromCodeReadBackInEitherCalendar()
        ShowHost()
        ctl.selectedEthValue = "29/4/2017"
        Assert.Equal(#1/7/2025#, CDate(ctl.selectedGregValue))
        Assert.Equal("29/4/2017", ctl.DateText)
        ctl.selectedGregValue = #9/10/2023#.ToShortDateString
        Assert.Equal("5/13/2015", ctl.selectedEthValue)
        Assert.Equal("5/13/2015", ctl.Text)
        ctl.selectedGregValue = ""
        ' Clearing the Gregorian value empties the Ethiopian value and the box, yet the Gregorian
        ' value reads back as 1/1/1900.
        Assert.Equal({"", "1/1/1900", ""}, {ctl.selectedEthValue, ctl.selectedGregValue, ctl.DateText})
        ctl.DateText = "1/1/2016"
        ' 2015 Mod 4 = 3, so month 13 of 2015 has 6 days: 5/13/2015 is 10 September, 6/13/2015 is
        ' 11 September, and 1/1/2016 moves to 12 September 2023.
        Assert.Equal(#9/12/2023#, CDate(ctl.selectedGregValue))
    End Sub

    <Fact>
    Public Sub TextAndBoxMirrorEachOtherEveryTime()
        ShowHost()
        ctl.Text = "3/5/2015"
        ' Setting Text a second time must update the box again, not just the first time.
        ctl.Text = "9/8/2016"
        Assert.Equal("9/8/2016", ctl.DateText)
        ctl.Text = "1/1/2013"
        Assert.Equal("1/1/2013", ctl.DateText)
        OpenPicker()
        ClickCell(FindDay("2").Value)
        ' A pick in the picker must flow back into Text as well as into the box.
        Assert.Equal("2/1/2013", ctl.Text)
        ctl.Text = "6/13/2011"
        Assert.Equal("6/13/2011", ctl.DateText)
    End Sub

    <Fact>
    Public Sub GregModeChoosesTheCalendarOfTheBox()
        ShowHost()
        ' GregMode chooses the calendar the box shows, whichever calendar the value was set in.
        ctl.GregMode = True
        ctl.selectedEthValue = "1/1/2012"
        Assert.Equal(#9/12/2019#, CDate(ctl.DateText))
        ctl.GregMode = False
        ctl.selectedGregValue = #9/11/2020#.ToShortDateString
        Assert.Equal("1/1/2013", ctl.DateText)
    End Sub

    <Fact>
    Public Sub LocLangPicksTheLabelsAtLoad()
        ' LocLang is set before the form is shown, because the labels and fonts are picked when
        ' the control loads.
        ctl.LocLang = ctrDate.LocalLangs.OROMIFA
        Dim ctlGeez As New ctrDate With {.LocLang = ctrDate.LocalLangs.TIGRIGNA}
        frmHost.Controls.Add(ctlGeez)
        ShowHost()
        Dim cmbMonth As ComboBox = Part("cmbmonthsamh")
        Assert.Equal({"W", "Fulba.", "Verdana"}, {Grid.TextMatrix(0, 0), cmbMonth.Items(0), cmbMonth.Font.OriginalFontName})
        Dim cmbGeez As ComboBox = ctlGeez.Controls.Find("cmbmonthsamh", True)(0)
        Dim grdGeez As AxMSFlexGridLib.AxMSFlexGrid = ctlGeez.Controls.Find("AxMSFlexGrid1", True)(0)
        Assert.Equal({"c", "SeŸ[U", "Ge'ez-3"}, {grdGeez.TextMatrix(0, 0), cmbGeez.Items(0), cmbGeez.Font.OriginalFontName})
    End Sub

    <Fact>
    Public Sub ConvertsTheCheckedPairsBothWays()
        ' 2011 Mod 4 = 3, so 6/13/2011 exists (11 September 2019) and 1/1/2012 falls on 12
        ' September, while 1/1/2013 is back on 11 September.
        Dim pairs(,) As Object = {{"1/1/2012", #9/12/2019#}, {"6/13/2011", #9/11/2019#}, {"1/1/2013", #9/11/2020#},
            {"29/4/2017", #1/7/2025#}, {"5/13/2015", #9/10/2023#}, {"1/1/2016", #9/12/2023#}, {"7/4/2019", #12/16/2026#}}
        For i As Integer = 0 To pairs.GetUpperBound(0)
            Assert.Equal(pairs(i, 1), CDate(objConv.convertEth2Greg(pairs(i, 0))))
            Assert.Equal(pairs(i, 0), objConv.ConvertGreg2Eth(CStr(pairs(i, 1))))
            ' Adding 13 hours moves the time into the afternoon, and the result must still be the
            ' same Ethiopian day, since only the date part is converted.
            Assert.Equal(pairs(i, 0), objConv.ConvertGreg2Eth(CStr(CDate(pairs(i, 1)).AddHours(13))))
        Next
    End Sub
End Class
