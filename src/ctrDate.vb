' Provides a date-entry user control: a text box that, on double-click, expands into a popup. The
' popup shows either a Gregorian month picker (MonthView1) or a grid calendar of a 13-month
' calendar whose dates are "day/month/year" strings, converted through clsDateConvertClass.
' Double-clicking txtDate runs setVisibility to lift the control into its topmost container, then
' setMonthAndYear and fillDays draw the month. Clicking a grid cell, a MonthView1 date or the
' today label writes txtDate and moves the control back to its saved parent and position.
' txtDate_TextChanged keeps m_selectedGregValue and m_selectedEthValue in step with the text and
' m_bGregMode, and mirrors the text into the control's Text. The flags bFill, bInternal, bLeave
' and bAlreadyParented suppress event handling during these programmatic changes.
Imports CRUFLPgDateConvert
Imports System
Imports System.Windows.Forms
Imports System.Drawing

Public Class ctrDate
    Inherits System.Windows.Forms.UserControl
#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#End Region

    ''' <summary>
    ''' The single converter used for every conversion; the day/month/year parsers below expect its
    ''' local-calendar strings in "day/month/year" form.
    ''' </summary>
    Dim objDateConv As New clsDateConvertClass
    ''' <summary>
    ''' Column of day 1 in the displayed month as computed by getStartDay, with Monday as column 1;
    ''' it can be up to 14 before fillDays subtracts 7.
    ''' </summary>
    Dim lngStartDayIndex As Long
    Dim lngPrevComboIndex As Long
    ''' <summary>
    ''' When False, the next SelectedIndexChanged of the month combo skips redrawing, and the
    ''' handler then sets it back to True. cmdNext and cmdBack clear it because they redraw
    ''' themselves after also changing the year.
    ''' </summary>
    Dim bFill As Boolean
    ''' <summary>
    ''' The selected date kept in both calendars; an empty selection is stored as "" locally and as
    ''' "1/1/1900" on the Gregorian side, which optEnglish_CheckedChanged treats as no date.
    ''' </summary>
    Dim m_selectedGregValue, m_selectedEthValue As String
    Dim m_bGregMode As Boolean
    ''' <summary>
    ''' Set while ctrDate_TextChanged copies Text into txtDate, so the copy back in
    ''' txtDate_TextChanged does not start another round; txtDate_TextChanged clears it.
    ''' </summary>
    Dim bInternal As Boolean
    ''' <summary>
    ''' objParent, lngOrginalTop and lngOrginalLeft hold the parent and position the control had
    ''' before setVisibility lifted it; every close path restores them.
    ''' </summary>
    Dim objParent As Object
    Dim objSelf As Control
    Dim lngOrginalTop As Long
    Dim lngOrginalLeft As Long
    ''' <summary>
    ''' Leave collapses the popup only while this is True. setVisibility clears it while climbing
    ''' the parent chain, so a Leave raised during the move is ignored, and Leave sets it back.
    ''' </summary>
    Dim bLeave As Boolean = True
    Dim c As Control
    ''' <summary>
    ''' True once the control is back in objParent. Leave re-parents only when it is False, so the
    ''' click handlers set it before restoring to avoid a second re-parent.
    ''' </summary>
    Dim bAlreadyParented As Boolean = True
    Enum LocalLangs
        AMHARIC = 1
        OROMIFA = 2
        SOMALI = 3
        TIGRIGNA = 4
    End Enum
    ''' <summary>
    ''' Language for the header and month names: OROMIFA selects one set of labels and every other
    ''' value selects the second set. Read by fillHeader.
    ''' </summary>
    Private ll As LocalLangs = LocalLangs.AMHARIC
    ''' <summary>
    ''' Sizes every row and column, then writes one weekday label per column in row 0. Column 0 is
    ''' Monday through column 6 Sunday, matching where fillDays places days. Cell font properties
    ''' act on the current cell, so Col is moved before each CellFontName.
    ''' </summary>
    Private Sub fillHeader()

        Dim a As Long
        For a = 0 To AxMSFlexGrid1.Rows - 1
            AxMSFlexGrid1.RowHeight(a) = 280
        Next a

        For a = 0 To AxMSFlexGrid1.Cols - 1
            AxMSFlexGrid1.ColWidth(a) = 380
            AxMSFlexGrid1.ColAlignment(a) = 4
        Next

        If ll = LocalLangs.OROMIFA Then
            AxMSFlexGrid1.TextMatrix(0, 0) = "W"
            AxMSFlexGrid1.Col = 0
            AxMSFlexGrid1.CellFontName = "Verdana"

            AxMSFlexGrid1.TextMatrix(0, 1) = "K"
            AxMSFlexGrid1.Col = 1
            AxMSFlexGrid1.CellFontName = "Verdana"

            AxMSFlexGrid1.TextMatrix(0, 2) = "R"
            AxMSFlexGrid1.Col = 2
            AxMSFlexGrid1.CellFontName = "Verdana"

            AxMSFlexGrid1.TextMatrix(0, 3) = "K"
            AxMSFlexGrid1.Col = 3
            AxMSFlexGrid1.CellFontName = "Verdana"

            AxMSFlexGrid1.TextMatrix(0, 4) = "J"
            AxMSFlexGrid1.Col = 4
            AxMSFlexGrid1.CellFontName = "Verdana"

            AxMSFlexGrid1.TextMatrix(0, 5) = "S"
            AxMSFlexGrid1.Col = 5
            AxMSFlexGrid1.CellFontName = "Verdana"

            AxMSFlexGrid1.TextMatrix(0, 6) = "D"
            AxMSFlexGrid1.Col = 6
            AxMSFlexGrid1.CellFontName = "Verdana"
        Else
            AxMSFlexGrid1.TextMatrix(0, 0) = "c"
            AxMSFlexGrid1.Col = 0
            AxMSFlexGrid1.CellFontName = "Ge'ez-3"

            AxMSFlexGrid1.TextMatrix(0, 1) = "T"
            AxMSFlexGrid1.Col = 1
            AxMSFlexGrid1.CellFontName = "Ge'ez-3"

            AxMSFlexGrid1.TextMatrix(0, 2) = "["
            AxMSFlexGrid1.Col = 2
            AxMSFlexGrid1.CellFontName = "Ge'ez-3"

            AxMSFlexGrid1.TextMatrix(0, 3) = "N"
            AxMSFlexGrid1.Col = 3
            AxMSFlexGrid1.CellFontName = "Ge'ez-3"

            AxMSFlexGrid1.TextMatrix(0, 4) = "®"
            AxMSFlexGrid1.Col = 4
            AxMSFlexGrid1.CellFontName = "Ge'ez-3"

            AxMSFlexGrid1.TextMatrix(0, 5) = "p"
            AxMSFlexGrid1.Col = 5
            AxMSFlexGrid1.CellFontName = "Ge'ez-3"

            AxMSFlexGrid1.TextMatrix(0, 6) = ChrW(&H9D)
            AxMSFlexGrid1.Col = 6
            AxMSFlexGrid1.CellFontName = "Ge'ez-3"
        End If
        ' Month names use the same language as the header, so the combo is refilled here.
        addMonthNames()

    End Sub


    ''' <summary>
    ''' Fills the combo with 13 entries so that SelectedIndex i stands for month i+1. Clearing first
    ''' keeps repeat calls from appending a second set, and the combo font is switched to suit the
    ''' chosen strings.
    ''' </summary>
    Private Sub addMonthNames()
        cmbmonthsamh.Items.Clear()

        If ll = LocalLangs.OROMIFA Then
            cmbmonthsamh.Font = New Font("Verdana", 10)
            cmbmonthsamh.Items.Add("Fulba.")
            cmbmonthsamh.Items.Add("Onkol.")
            cmbmonthsamh.Items.Add("Sadaa.")
            cmbmonthsamh.Items.Add("Mudde")
            cmbmonthsamh.Items.Add("Amajj.")
            cmbmonthsamh.Items.Add("Gurra.")
            cmbmonthsamh.Items.Add("Bitoo.")
            cmbmonthsamh.Items.Add("Ebla")
            cmbmonthsamh.Items.Add("Caams.")
            cmbmonthsamh.Items.Add("Waxab.")
            cmbmonthsamh.Items.Add("Adool.")
            cmbmonthsamh.Items.Add("Hagay.")
            cmbmonthsamh.Items.Add("Qaamm.")
        Else
            cmbmonthsamh.Font = New Font("Ge'ez-3", 10)
            cmbmonthsamh.Items.Add("SeŸ[U")
            cmbmonthsamh.Items.Add("ØpUƒ")
            cmbmonthsamh.Items.Add("IÇ`")
            cmbmonthsamh.Items.Add(ChrW(&H81) & "Ide")
            cmbmonthsamh.Items.Add("Ø`")
            cmbmonthsamh.Items.Add("¾Ÿ+ƒ")
            cmbmonthsamh.Items.Add("SÒu=ƒ")
            cmbmonthsamh.Items.Add("T>Á²=Á")
            cmbmonthsamh.Items.Add("ÓTxƒ")
            cmbmonthsamh.Items.Add("c’@")
            cmbmonthsamh.Items.Add("NUK?")
            cmbmonthsamh.Items.Add("’Nc@")
            cmbmonthsamh.Items.Add("äÑ<T@")
        End If
    End Sub
    ''' <summary>
    ''' Returns the text before the first comma, e.g. "Monday, 1 May" gives "Monday"; the input must
    ''' contain a comma.
    ''' </summary>
    Private Function getDayName(ByVal longdate As String) As String
        Dim a As Long
        a = InStr(1, longdate, ",")
        getDayName = Mid(longdate, 1, a - 1)
    End Function
    ''' <summary>
    ''' Maps an English weekday name, ignoring case, to 1 for Monday through 7 for Sunday; any other
    ''' text leaves the default 0.
    ''' </summary>
    Private Function getDayNumber(ByVal dy As String) As Long
        Select Case LCase(dy)
            Case LCase("monday")
                getDayNumber = 1
            Case LCase("tuesday")
                getDayNumber = 2
            Case LCase("wednesday")
                getDayNumber = 3
            Case LCase("thursday")
                getDayNumber = 4
            Case LCase("friday")
                getDayNumber = 5
            Case LCase("saturday")
                getDayNumber = 6
            Case LCase("sunday")
                getDayNumber = 7
        End Select
    End Function
    ''' <summary>
    ''' A year is leap when the year after the last slash, plus one, is divisible by 4: 2011 gives
    ''' 2012 Mod 4 = 0, so True, while 2012 gives False.
    ''' </summary>
    Private Function isLeap(ByVal strDate As String) As Boolean
        If ((getYearPart(strDate) + 1) Mod 4) = 0 Then
            isLeap = True
        Else
            isLeap = False
        End If
    End Function
    ''' <summary>
    ''' Months 1 to 12 have 30 days and month 13 has 6 in a leap year or 5 otherwise, so a year
    ''' totals 365 or 366 days.
    ''' </summary>
    Private Function getDaysInMonth(ByVal mnth As Long, ByVal strDate As String) As Long
        If mnth = 13 Then
            If isLeap(strDate) Then
                getDaysInMonth = 6
            Else
                getDaysInMonth = 5
            End If
            Exit Function
        End If
        getDaysInMonth = 30
    End Function
    ''' <summary>
    ''' Returns the 1-based grid column, with Monday as 1, of day 1 of the month, from the day in
    ''' strDate and its Weekday value (Sunday = 1). VB Mod keeps the dividend's sign, so the result
    ''' lies in 2..14 and fillDays folds it. Example: day 20 on a Friday (6) gives 20 - 5 = 15, 15
    ''' Mod 7 = 1, 8 - 1 = 7, so day 1 is a Sunday. Day 1 on a Wednesday (4) gives -2, -2 Mod 7 = -2
    ''' and a result of 10, which folds to 3.
    ''' </summary>
    Private Function getStartDay(ByVal strDate As String, ByVal lngWeekDay As Long) As Long
        Dim lngOffset As Long
        lngOffset = getDayPart(strDate) - (lngWeekDay - 1)
        lngOffset = lngOffset Mod 7
        getStartDay = 7 - lngOffset + 1
    End Function
    ''' <summary>
    ''' Returns the text before the first slash as an Object holding a string; callers convert it
    ''' with CLng or implicit arithmetic.
    ''' </summary>
    Private Function getDayPart(ByVal strDate As String) As Object
        Dim a As Long
        a = InStr(1, strDate, "/")
        getDayPart = Mid(strDate, 1, a - 1)
    End Function
    ''' <summary>
    ''' Drops everything up to the first slash, then takes the text up to the next one, so
    ''' "7/13/2015" gives "13".
    ''' </summary>
    Private Function getMonthPart(ByVal strDate As String) As Object
        Dim a As Long
        a = InStr(1, strDate, "/")
        strDate = Mid(strDate, a + 1)
        a = InStr(1, strDate, "/")
        getMonthPart = Mid(strDate, 1, a - 1)
    End Function
    ''' <summary>
    ''' Reversing the string lets InStr find the last slash; the reversed tail is then reversed
    ''' back, so "7/13/2015" gives "2015".
    ''' </summary>
    Private Function getYearPart(ByVal strDate As String) As Object
        Dim a As Long
        strDate = StrReverse(strDate)
        a = InStr(1, strDate, "/")
        getYearPart = Mid(strDate, 1, a - 1)
        getYearPart = StrReverse(getYearPart)
    End Function
    ''' <summary>
    ''' Redraws the grid for the month and year in strDate. It converts the date to Gregorian to get
    ''' its weekday, finds day 1's column, then writes 1 up to the month's length left to right,
    ''' starting a new row whenever the column passes 7. Afterwards shiftUp drops an unused sixth
    ''' week and colorDate highlights dates.
    ''' </summary>
    Private Sub fillDays(ByVal strDate As String)
        Dim strAux As String
        Dim lngDaysInMnth, lngIndx, lngmnth, lngRowIndx, lngColIndx As Long

        ' Clears text and colours and restores seven rows, since an earlier shiftUp may have left
        ' only six.
        setMetrics()

        strAux = objDateConv.convertEth2Greg(strDate)
        lngStartDayIndex = getStartDay(strDate, Weekday(CDate(strAux), FirstDayOfWeek.Sunday))

        lngmnth = getMonthPart(strDate)

        lngDaysInMnth = getDaysInMonth(lngmnth, strDate)

        lngColIndx = lngStartDayIndex
        lngRowIndx = 1
        lngIndx = 1
        ' getStartDay can return up to 14; one subtraction brings it into 1..7.
        If lngColIndx > 7 Then lngColIndx = lngColIndx - 7
        ' Example: a 30-day month starting in column 7 puts day 1 alone in row 1, days 2 to 29 in
        ' rows 2 to 5 and day 30 in row 6 column 0, so all seven rows stay. Starting in column 1,
        ' the month ends in row 5 and shiftUp trims row 6.
        Do While lngIndx <= lngDaysInMnth
            If lngColIndx > 7 Then
                lngRowIndx = lngRowIndx + 1
                lngColIndx = lngColIndx - 7
            End If
            ' Columns run 1 to 7 here and 0 to 6 in the grid.
            AxMSFlexGrid1.TextMatrix(lngRowIndx, lngColIndx - 1) = CStr(lngIndx)
            lngIndx = lngIndx + 1
            lngColIndx = lngColIndx + 1
        Loop
        shiftUp()
        colorDate(strDate)
    End Sub
    Private Sub clearGrid()
        Dim lngrw, lngcol As Long
        For lngrw = 1 To AxMSFlexGrid1.Rows - 1
            For lngcol = 0 To AxMSFlexGrid1.Cols - 1
                AxMSFlexGrid1.TextMatrix(lngrw, lngcol) = ""
                AxMSFlexGrid1.Row = lngrw
                AxMSFlexGrid1.Col = lngcol
                AxMSFlexGrid1.CellBackColor = System.Drawing.Color.White
            Next
        Next
    End Sub
    ''' <summary>
    ''' Marks strDate in Violet and then today's date from lblDateToday in Thistle, each only when
    ''' its month and year equal the combo month and lblYear. Cells are matched by their day text.
    ''' Today is coloured last, so it shows when both fall on one cell. After month navigation
    ''' strDate is day 1, so the first of the month is marked.
    ''' </summary>
    Private Sub colorDate(ByVal strDate As String)
        Dim lngMonth, lngDay, lngYear As Long
        Dim lngrw, lngcol As Long

        lngDay = CLng(getDayPart(strDate))
        lngMonth = CLng(getMonthPart(strDate))
        lngYear = CLng(getYearPart(strDate))

        If lngMonth = cmbmonthsamh.SelectedIndex + 1 And lngYear = CLng(lblYear.Text) Then
            For lngrw = 1 To AxMSFlexGrid1.Rows - 1
                For lngcol = 0 To AxMSFlexGrid1.Cols - 1
                    If AxMSFlexGrid1.TextMatrix(lngrw, lngcol) <> "" Then
                        If lngDay = CLng(AxMSFlexGrid1.TextMatrix(lngrw, lngcol)) Then
                            AxMSFlexGrid1.Row = lngrw
                            AxMSFlexGrid1.Col = lngcol
                            AxMSFlexGrid1.CellBackColor = System.Drawing.Color.Violet
                            ' The search stops at the first match and goes on to colour today.
                            GoTo ColorToday
                        End If
                    End If
                Next
            Next
        End If
ColorToday:

        'coloring today
        Dim strToday As String
        strToday = lblDateToday.Text

        lngDay = CLng(getDayPart(strToday))
        lngMonth = CLng(getMonthPart(strToday))
        lngYear = CLng(getYearPart(strToday))

        If lngMonth = cmbmonthsamh.SelectedIndex + 1 And lngYear = CLng(lblYear.Text) Then
            For lngrw = 1 To AxMSFlexGrid1.Rows - 1
                For lngcol = 0 To AxMSFlexGrid1.Cols - 1
                    If AxMSFlexGrid1.TextMatrix(lngrw, lngcol) <> "" Then
                        If lngDay = CLng(AxMSFlexGrid1.TextMatrix(lngrw, lngcol)) Then
                            AxMSFlexGrid1.Row = lngrw
                            AxMSFlexGrid1.Col = lngcol
                            AxMSFlexGrid1.CellBackColor = System.Drawing.Color.Thistle
                            Exit Sub
                        End If
                    End If
                Next
            Next
        End If
    End Sub

    ''' <summary>
    ''' The year is set before the month index because changing SelectedIndex can raise
    ''' SelectedIndexChanged, which builds a date from lblYear. Months 1 to 13 map to indices 0 to
    ''' 12.
    ''' </summary>
    Private Sub setMonthAndYear(ByVal strDate As String)
        lblYear.Text = getYearPart(strDate)
        cmbmonthsamh.SelectedIndex = getMonthPart(strDate) - 1
    End Sub
    ''' <summary>
    ''' Shows today's local date in lblDateToday, rebuilt from its three parts, and puts today into
    ''' txtDate in the current mode's format, which runs txtDate_TextChanged. It then gives the
    ''' popup controls txtDate's font.
    ''' </summary>
    Private Sub setToday()
        Dim strToday As String
        strToday = objDateConv.ConvertGreg2Eth(CStr(Now))

        lblDateToday.Text = getDayPart(strToday) + "/" + getMonthPart(strToday) + "/" + getYearPart(strToday)
        If m_bGregMode Then
            txtDate.Text = Now.ToShortDateString
        Else
            txtDate.Text = strToday
        End If

        optAmharic.Font = txtDate.Font
        optEnglish.Font = txtDate.Font
        MonthView1.Font = txtDate.Font
        cmdBack.Font = txtDate.Font
        cmdNext.Font = txtDate.Font
        cmdDown.Font = txtDate.Font
        cmdUp.Font = txtDate.Font
        lblYear.Font = txtDate.Font
        lblDateToday.Font = txtDate.Font
    End Sub
    ''' <summary>
    ''' Row 6 is the sixth week, and any day there starts in column 0. If that cell is empty the row
    ''' holds no day, so the grid shrinks to a header plus five weeks and row heights are reapplied.
    ''' </summary>
    Private Sub shiftUp()
        Dim lngRw As Long
        If AxMSFlexGrid1.TextMatrix(6, 0) = "" Then
            AxMSFlexGrid1.Rows = 6
            For lngRw = 0 To AxMSFlexGrid1.Rows - 1
                AxMSFlexGrid1.RowHeight(lngRw) = 280
            Next
        End If
    End Sub
    Private Sub setMetrics()
        clearGrid()
        Dim lngRw As Long
        AxMSFlexGrid1.Rows = 7
        For lngRw = 0 To AxMSFlexGrid1.Rows - 1
            AxMSFlexGrid1.RowHeight(lngRw) = 280
        Next
    End Sub
    ''' <summary>
    ''' Order matters here: the header and combo items must exist before setMonthAndYear selects a
    ''' month, and setToday must fill lblDateToday before fillDays, since colorDate reads it. bFill
    ''' is still False, so the first combo selection does not redraw.
    ''' </summary>
    Private Sub ctrDate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim strDate As String
        fillHeader()
        clearGrid()
        strDate = objDateConv.ConvertGreg2Eth(CStr(Now))
        setMonthAndYear(strDate)
        setToday()
        fillDays(strDate)
    End Sub
    ''' <summary>
    ''' Moves one month forward; from month 13 (index 12) it wraps to month 1 of the next year.
    ''' bFill is cleared so the combo change does not redraw with the old year before lblYear is
    ''' updated.
    ''' </summary>
    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        Dim strdate As String
        bFill = False
        If cmbmonthsamh.SelectedIndex = 12 Then
            cmbmonthsamh.SelectedIndex = 0
            lblYear.Text = CStr(CLng(lblYear.Text) + 1)
            strdate = "1/" & 1 & "/" & lblYear.Text
        Else
            cmbmonthsamh.SelectedIndex = cmbmonthsamh.SelectedIndex + 1
            strdate = "1/" & cmbmonthsamh.SelectedIndex + 1 & "/" & lblYear.Text
        End If
        fillDays(strdate)
    End Sub
    ''' <summary>
    ''' The reverse of cmdNext: from month 1 it wraps to month 13 of the previous year.
    ''' </summary>
    Private Sub cmdBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBack.Click
        Dim strdate As String
        bFill = False
        If cmbmonthsamh.SelectedIndex = 0 Then
            cmbmonthsamh.SelectedIndex = 12
            lblYear.Text = CStr(CLng(lblYear.Text) - 1)
            strdate = "1/" & 13 & "/" & lblYear.Text
        Else
            cmbmonthsamh.SelectedIndex = cmbmonthsamh.SelectedIndex - 1
            strdate = "1/" & cmbmonthsamh.SelectedIndex + 1 & "/" & lblYear.Text
        End If
        fillDays(strdate)
    End Sub

    ''' <summary>
    ''' Redraws day 1 of the chosen month when the user or setMonthAndYear changes the month; the
    ''' redraw is skipped once after cmdNext or cmdBack clears bFill.
    ''' </summary>
    Private Sub cmbmonthsamh_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbmonthsamh.SelectedIndexChanged
        Dim strDate As String
        If bFill = True Then
            strDate = "1/" & cmbmonthsamh.SelectedIndex + 1 & "/" & lblYear.Text
            fillDays(strDate)
        End If
        bFill = True
    End Sub

    ''' <summary>
    ''' Takes the picker's Gregorian date, shrinks the control to the text box size and returns it
    ''' to its saved parent and position. bAlreadyParented stops Leave from re-parenting a second
    ''' time.
    ''' </summary>
    Private Sub MonthView1_DateClick(ByVal sender As System.Object, ByVal e As AxMSComCtl2.DMonthViewEvents_DateClickEvent) Handles MonthView1.DateClick
        txtDate.Text = CStr(MonthView1.Value)
        Width = txtDate.Width
        Height = txtDate.Height
        bAlreadyParented = True
        Parent = objParent
        Top = lngOrginalTop
        Left = lngOrginalLeft
        BringToFront()
    End Sub

    Private Sub AxMSFlexGrid1_DblClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles AxMSFlexGrid1.DblClick
    End Sub

    ''' <summary>
    ''' Collapses the popup when focus leaves, and re-parents only if a click handler has not
    ''' already done so.
    ''' </summary>
    Private Sub ctrDate_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Leave
        If bLeave Then
            Width = txtDate.Width
            Height = txtDate.Height
            If Not bAlreadyParented Then
                Parent = objParent
                Top = lngOrginalTop
                Left = lngOrginalLeft
            End If
        End If
        bLeave = True
    End Sub

    ''' <summary>
    ''' Opens the popup, or does nothing if it is already expanded (wider than txtDate). Checking
    ''' the option for the current mode runs its CheckedChanged handler, which shows MonthView1 or
    ''' Frame1. After resizing to 195 by 210 and lifting the control with setVisibility, it loads
    ''' the grid from txtDate, converted to the local calendar in Gregorian mode, or from today when
    ''' txtDate is empty.
    ''' </summary>
    Private Sub txtDate_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDate.DoubleClick
        Focus()
        Dim strDate As String
        If Width > txtDate.Width Then Exit Sub
        If m_bGregMode Then
            optEnglish.Checked = True
        Else
            optAmharic.Checked = True
        End If
        Focus()
        Width = 195
        Height = 210
        bLeave = True

        setVisibility()
        strDate = ""
        If txtDate.Text <> "" Then
            If m_bGregMode Then
                strDate = objDateConv.ConvertGreg2Eth(txtDate.Text)
                setMonthAndYear(strDate)
                fillDays(strDate)
            Else
                setMonthAndYear(txtDate.Text)
                fillDays(txtDate.Text)
            End If
        Else
            strDate = objDateConv.ConvertGreg2Eth(Today.ToShortDateString)
            setMonthAndYear(strDate)
            fillDays(strDate)
        End If
        Focus()

    End Sub

    ''' <summary>
    ''' Copies text set on the control into txtDate; bInternal keeps the copy back in
    ''' txtDate_TextChanged from looping.
    ''' </summary>
    Private Sub ctrDate_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.TextChanged
        If Not bInternal Then
            bInternal = True
            txtDate.Text = Text
        End If
    End Sub

    ''' <summary>
    ''' Moves back one year, never below 1; the month index is unchanged, so no combo event fires.
    ''' </summary>
    Private Sub cmdDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDown.Click
        Dim strDate As String
        If CLng(lblYear.Text) > 1 Then
            lblYear.Text = CStr(CLng(lblYear.Text) - 1)
            strDate = "1/" & cmbmonthsamh.SelectedIndex + 1 & "/" & lblYear.Text
        End If
        fillDays(strDate)
    End Sub

    ''' <summary>
    ''' Moves forward one year, never above 9999.
    ''' </summary>
    Private Sub cmdUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUp.Click
        Dim strDate As String
        If CLng(lblYear.Text) < 9999 Then
            lblYear.Text = CStr(CLng(lblYear.Text) + 1)
            strDate = "1/" & cmbmonthsamh.SelectedIndex + 1 & "/" & lblYear.Text
        End If
        fillDays(strDate)
    End Sub

    ''' <summary>
    ''' Moves the control from its container to the topmost ancestor: the one whose parent is
    ''' Nothing or an MDI client. Offsets of each intermediate parent are added, but not the top
    ''' one's, so the position is relative to it. Example: a control at Left 10, Top 20 in a panel
    ''' at Left 100, Top 50 on a form ends at Left 110, Top 70 on the form.
    ''' </summary>
    Private Sub setVisibility()
        Dim lngTop, lngLeft As Long
        Dim rect As Rectangle

        bAlreadyParented = False
        lngOrginalTop = Top
        lngTop = lngOrginalTop
        lngOrginalLeft = Left
        lngLeft = lngOrginalLeft

        objSelf = Me
        objParent = Parent
        Do Until (objSelf.Parent Is Nothing) Or isMDI(objSelf.Parent)
            bLeave = False
            If Not ((objSelf.Parent.Parent Is Nothing) Or isMDI(objSelf.Parent.Parent)) Then
                lngTop = objSelf.Parent.Top + lngTop
                lngLeft = objSelf.Parent.Left + lngLeft
            End If
            objSelf = objSelf.Parent
        Loop

        Top = lngTop
        Left = lngLeft
        Parent = objSelf
        BringToFront()
        rect = System.Windows.Forms.Screen.PrimaryScreen.Bounds
        ' Keeps the popup inside the screen and its new parent. For example, Height 210 and Top
        ' 300 in a parent 400 high give 510 > 350, so Top becomes 400 - 210 - 30 = 160.
        If Top + Height > rect.Height - 100 Or Top + Height > Parent.Height - 50 Then Top = Parent.Height - Height - 30
        If Left + Width > rect.Width - 100 Or Left + Width > Parent.Width - 50 Then Left = Parent.Width - Width - 10

        ' bLeave is still True here only when the loop never ran; otherwise it is restored to True
        ' after the move.
        If bLeave And Not bAlreadyParented Then
            objParent.Controls.Remove(Me)
        Else
            bLeave = True
        End If
    End Sub

    ''' <summary>
    ''' Compares the runtime type name, ignoring case, with "mdiclient"; Nothing gives False.
    ''' </summary>
    Private Function isMDI(ByVal objCon As Windows.Forms.Control) As Boolean
        If Not objCon Is Nothing Then
            Return objCon.GetType().Name.ToLower.Equals("mdiclient")
        End If
        Return False
    End Function

    ''' <summary>
    ''' Reads the text in the current mode's format and derives the other calendar's value; in local
    ''' mode empty text leaves the "1/1/1900" sentinel. When the text is not empty, MonthView1 and
    ''' the grid move to it. The text is then mirrored into the control's Text and bInternal is
    ''' cleared.
    ''' </summary>
    Private Sub txtDate_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDate.TextChanged
        If m_bGregMode Then
            m_selectedGregValue = txtDate.Text
            If txtDate.Text <> "" Then
                m_selectedEthValue = objDateConv.ConvertGreg2Eth(txtDate.Text)
            Else
                m_selectedEthValue = ""
            End If
        Else
            m_selectedEthValue = txtDate.Text
            If txtDate.Text <> "" Then
                m_selectedGregValue = objDateConv.convertEth2Greg(txtDate.Text)
            Else
                m_selectedGregValue = "1/1/1900"
            End If
        End If
        If txtDate.Text <> "" Then
            MonthView1.Value = CDate(m_selectedGregValue)
            fillDays(m_selectedEthValue)
            setMonthAndYear(m_selectedEthValue)
        End If
        Me.Text = txtDate.Text
        bInternal = False
    End Sub

    ''' <summary>
    ''' Setting a value converts it to Gregorian and writes txtDate in the current mode's format,
    ''' which makes txtDate_TextChanged recompute both values; an empty value clears the selection.
    ''' </summary>
    Public Property selectedEthValue() As String
        Get
            Return m_selectedEthValue
        End Get
        Set(ByVal Value As String)
            If Value <> "" Then
                m_selectedEthValue = Value
                m_selectedGregValue = objDateConv.convertEth2Greg(m_selectedEthValue)
                If m_bGregMode Then
                    txtDate.Text = CDate(m_selectedGregValue).ToShortDateString
                Else
                    txtDate.Text = m_selectedEthValue
                End If
            Else
                m_selectedGregValue = "1/1/1900"
                m_selectedEthValue = ""
                txtDate.Text = ""
            End If
        End Set
    End Property
    ''' <summary>
    ''' Works like selectedEthValue, starting from a Gregorian string.
    ''' </summary>
    Public Property selectedGregValue() As String
        Get
            Return m_selectedGregValue
        End Get
        Set(ByVal Value As String)
            If Value <> "" Then
                m_selectedGregValue = Value
                m_selectedEthValue = objDateConv.ConvertGreg2Eth(m_selectedGregValue)
                If m_bGregMode Then
                    txtDate.Text = CDate(m_selectedGregValue).ToShortDateString
                Else
                    txtDate.Text = m_selectedEthValue
                End If
            Else
                m_selectedGregValue = "1/1/1900"
                m_selectedEthValue = ""
                txtDate.Text = ""
            End If
        End Set
    End Property
    ''' <summary>
    ''' Only stores the flag; txtDate is not redisplayed until an option button changes or the text
    ''' is next set.
    ''' </summary>
    Public Property GregMode() As Boolean
        Get
            Return m_bGregMode
        End Get
        Set(ByVal Value As Boolean)
            m_bGregMode = Value
        End Set
    End Property

    ''' <summary>
    ''' Writes txtDate directly, so the value must be in the current mode's format for
    ''' txtDate_TextChanged to convert it.
    ''' </summary>
    Public Property DateText() As String
        Get
            Return txtDate.Text
        End Get
        Set(ByVal Value As String)
            txtDate.Text = Value
        End Set
    End Property
    ''' <summary>
    ''' fillHeader reads this value at Load, so a value set later does not relabel the grid until
    ''' fillHeader runs again.
    ''' </summary>
    Public Property LocLang() As LocalLangs
        Get
            Return ll
        End Get
        Set(ByVal Value As LocalLangs)
            ll = Value
        End Set
    End Property

    ''' <summary>
    ''' Shows the Gregorian picker and hides Frame1, then redisplays the stored Gregorian value
    ''' unless it is empty or the 1/1/1900 sentinel.
    ''' </summary>
    Private Sub optEnglish_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optEnglish.CheckedChanged
        MonthView1.Visible = True
        Frame1.Visible = False
        m_bGregMode = True

        If m_selectedGregValue <> "" And m_selectedGregValue <> "1/1/1900" Then
            txtDate.Text = CDate(m_selectedGregValue).ToShortDateString
        Else
            txtDate.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Shows Frame1 instead of the picker and displays the stored local value.
    ''' </summary>
    Private Sub optAmharic_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optAmharic.CheckedChanged
        MonthView1.Visible = False
        Frame1.Visible = True
        m_bGregMode = False
        txtDate.Text = m_selectedEthValue
    End Sub
    Private Sub lblDateToday_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Builds "day/month/year" from the clicked cell's day, the combo month (index + 1) and
    ''' lblYear; an empty cell clears the date. It then collapses and restores the control as
    ''' MonthView1_DateClick does.
    ''' </summary>
    Private Sub AxMSFlexGrid1_ClickEvent(ByVal sender As Object, ByVal e As System.EventArgs) Handles AxMSFlexGrid1.ClickEvent
        bAlreadyParented = True
        If Me.AxMSFlexGrid1.TextMatrix(Me.AxMSFlexGrid1.Row, Me.AxMSFlexGrid1.Col) <> "" Then
            txtDate.Text = AxMSFlexGrid1.TextMatrix(AxMSFlexGrid1.Row, AxMSFlexGrid1.Col) & "/" & cmbmonthsamh.SelectedIndex + 1 & "/" & lblYear.Text
        Else
            txtDate.Text = ""
        End If
        Width = txtDate.Width
        Height = txtDate.Height
        Parent = objParent
        Top = lngOrginalTop
        Left = lngOrginalLeft
    End Sub
    ''' <summary>
    ''' Picks today's local date and closes the popup the same way.
    ''' </summary>
    Private Sub lblDateToday_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblDateToday.Click
        bAlreadyParented = True
        txtDate.Text = lblDateToday.Text
        Width = txtDate.Width
        Height = txtDate.Height
        Parent = objParent
        Top = lngOrginalTop
        Left = lngOrginalLeft
    End Sub
End Class
