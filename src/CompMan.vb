' Loads competition results from DAY*.csv files into a per-day table and a per-pilot totals table,
' computes totals up to the selected day, and exports both views as HTML pages. Init reads the
' settings file, builds both tables and fills the day list. Selecting a day or pressing Reset
' shows that day's rows and reruns CalcTotPts. CalcTotPts fills Total either from each pilot's
' best share of days (BestOf) or from a factor-weighted average that credits missed days (FAV),
' then ranks pilots and marks counted days in red. The totals table keeps Rank, Pilot, CN, RN and
' Total in columns 0 to 4, so the code reads day i from column i + 4 throughout.
Imports System.IO

Public Class CompMan
    ''' <summary>
    ''' Folder for the CSV files and fallback HTML folder; it starts as the current directory and is
    ''' replaced by the saved CSV folder when one is set.
    ''' </summary>
    Dim Verz As String
    Dim tbl As DataTable
    Dim tot As DataTable
    ''' <summary>
    ''' Set by Init so that the first paint of the totals grid afterwards runs CalcTotPts once.
    ''' </summary>
    Dim start As Boolean
    ''' <summary>
    ''' Factors as fractions, so "90/60/30" becomes 0.9, 0.6 and 0.3; filled by CreateFaLi.
    ''' </summary>
    Dim FaLi() As Double
    ''' <summary>
    ''' True when the settings file was missing, so the Load handler opens the settings tab instead
    ''' of showing results.
    ''' </summary>
    Dim SetFile As Boolean

    Sub Init()
        start = True
        SetFile = False
        Verz = Environment.CurrentDirectory
        ' Settings are read as groups of eight lines in the order btnSaveSetting writes them.
        ' "Nothing" stands for an empty text, and a blank percent or factor line falls back to 50
        ' or 90/60/30. If the file holds more than one group, the last group wins.
        Try
            Dim fs As New StreamReader(Environment.CurrentDirectory & "\CompMan.set")
            Dim dto As String
            While Not fs.EndOfStream
                dto = fs.ReadLine
                If dto = "Nothing" Then
                    lblCSVFolder.Text = ""
                Else
                    lblCSVFolder.Text = dto
                End If
                dto = fs.ReadLine
                If dto = "Nothing" Then
                    lblHTMFolder.Text = ""
                Else
                    lblHTMFolder.Text = dto
                End If
                dto = fs.ReadLine
                If dto = "Nothing" Then
                    txtDayHTM.Text = ""
                Else
                    txtDayHTM.Text = dto
                End If
                dto = fs.ReadLine
                If dto = "Nothing" Then
                    txtTotalHTM.Text = ""
                Else
                    txtTotalHTM.Text = dto
                End If
                dto = fs.ReadLine
                If dto = "Active" Then
                    optBestOf.Checked = True
                Else
                    optBestOf.Checked = False
                End If
                dto = fs.ReadLine
                If dto = "" Then
                    txtBestOf.Text = "50"
                Else
                    txtBestOf.Text = dto
                End If
                dto = fs.ReadLine
                If dto = "Active" Then
                    optFAvg.Checked = True
                Else
                    optFAvg.Checked = False
                End If
                dto = fs.ReadLine
                If dto = "" Then
                    txtFactors.Text = "90/60/30"
                Else
                    txtFactors.Text = dto
                End If
            End While
            fs.Close()
        Catch ex As FileNotFoundException
            ' A missing settings file fills in defaults and leaves Init before the tables are
            ' built, so on a first run tot stays Nothing and CalcTotPts returns early.
            SetFile = True
            lblCSVFolder.Text = ""
            lblHTMFolder.Text = ""
            txtDayHTM.Text = ""
            txtTotalHTM.Text = ""
            optBestOf.Checked = True
            txtFactors.Text = "90/60/30"
            MessageBox.Show("Set the folder with the CSV-files, press 'Save Setting' and 'Reset'!")
            Exit Sub
        Catch ex As Exception
            ' Other read errors are only shown, and Init goes on with whatever values were read.
            MessageBox.Show(ex.Message)
        End Try
        ' FAV rebuilds FaLi on every recalculation anyway, so this only prepares it early for the
        ' factor-average mode.
        If Not optBestOf.Checked Then
            CreateFaLi()
        End If
        ' Both tables are recreated, so a Reset drops all rows and day columns before the files
        ' are read again.
        DefTable()
        DefTotal()
        If lblCSVFolder.Text <> "" Then
            Verz = lblCSVFolder.Text
        End If
        Dim di As New DirectoryInfo(Verz)
        coDay.Items.Clear()
        ' A CSV folder that is gone reads as one without DAY files.
        For Each fi As FileInfo In If(di.Exists, di.GetFiles("DAY*.csv"), New FileInfo() {}).OrderBy(Function(f) f.Name)
            ' Each DAY file adds its rows and one day column, in file-name order, so the day
            ' columns follow Total in sequence.
            ToData(fi)
            ' For "DAY03.csv" the dot is at index 5, so Substring(3, 2) gives "03" for the day
            ' list.
            Dim z = fi.Name.LastIndexOf("."c)
            Dim v = fi.Name.Substring(3, z - 3)
            coDay.Items.Add(v)
        Next
        ' Setting the selected index raises SelectedIndexChanged, which shows that day and
        ' recalculates the totals.
        If coDay.Items.Count > 0 Then
            coDay.SelectedIndex = coDay.Items.Count - 1
        Else
            MessageBox.Show("No 'DAYxx.csv' file found!")
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Splits the factor text at "/" and turns each percent into a fraction, so "90/60/30" gives
    ''' 0.9, 0.6 and 0.3. A part that is not numeric makes CDbl throw.
    ''' </summary>
    Private Sub CreateFaLi()
        Dim aa() As String = txtFactors.Text.Split("/"c)
        ReDim FaLi(0 To aa.Length - 1)
        For i = 0 To aa.Length - 1
            FaLi(i) = CDbl(aa(i)) / 100
        Next
    End Sub

    ''' <summary>
    ''' The grid column indexes used in ShowDay and TabZeile follow this column order, from Day at 0
    ''' through Score at 11.
    ''' </summary>
    Private Sub DefTable()
        tbl = New DataTable
        With tbl
            .Columns.Add("Day", GetType(Integer))
            .Columns.Add("Rank", GetType(Integer))
            .Columns.Add("Status", GetType(String))
            .Columns.Add("Pilot", GetType(String))
            .Columns.Add("CN", GetType(String))
            .Columns.Add("RN", GetType(String))
            .Columns.Add("Plane", GetType(String))
            .Columns.Add("Dist", GetType(Double))
            .Columns.Add("Time", GetType(String))
            .Columns.Add("Speed", GetType(Double))
            .Columns.Add("Penalty", GetType(Double))
            .Columns.Add("Score", GetType(Double))
        End With
        dgvDay.ReadOnly = True
        dgvDay.AllowUserToAddRows = False
        dgvDay.RowHeadersVisible = False
    End Sub

    ''' <summary>
    ''' The first five columns are fixed, and ToData appends one day column per file from index 5.
    ''' The key of Pilot plus CN lets ToData find the same entry on later days.
    ''' </summary>
    Private Sub DefTotal()
        tot = New DataTable
        With tot
            .Columns.Add("Rank", GetType(Integer))
            .Columns.Add("Pilot", GetType(String))
            .Columns.Add("CN", GetType(String))
            .Columns.Add("RN", GetType(String))
            .Columns.Add("Total", GetType(Integer))
            .PrimaryKey = New DataColumn() {.Columns("Pilot"), .Columns("CN")}
        End With
        dgvTot.ReadOnly = True
        dgvTot.AllowUserToAddRows = False
        dgvTot.RowHeadersVisible = False
        dgvTot.DataSource = tot
    End Sub

    ''' <summary>
    ''' After a missing settings file, this opens tab 2 so the settings can be entered; otherwise it
    ''' shows the selected day and the totals.
    ''' </summary>
    Private Sub CompMan_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Init()
        If SetFile Then
            SetFile = False
            tbCtrl.SelectedIndex = 2
        Else
            ShowDay(CInt(coDay.SelectedItem))
            CalcTotPts()
        End If
    End Sub

    ''' <summary>
    ''' Reads one day file: the header line is skipped and reading stops at the first empty line.
    ''' Each line is split at commas into eleven fields in fixed order, Rank through Score.
    ''' </summary>
    Private Sub ToData(ByVal fi As FileInfo)
        Dim v() As String
        Dim vv(1) As String
        Dim z = fi.Name.LastIndexOf("."c)
        Dim day = CInt(fi.Name.Substring(3, z - 3))
        Dim spa1 = "Day" & day.ToString("00")
        ' Because no type is given, the day column is a String column, so the scores stored in it
        ' are converted back when totals are computed.
        tot.Columns.Add(spa1)
        Using fs As New StreamReader(fi.FullName)
            Dim ln As String = fs.ReadLine                'Skip headline
            While Not fs.EndOfStream
                ln = fs.ReadLine
                If ln = "" Then
                    Exit While
                Else
                    v = ln.Split(","c)
                    Dim rowDay As DataRow = tbl.NewRow
                    rowDay("Day") = day
                    ' A trailing "*" on the rank is dropped, so "3*" fits the Integer column.
                    If v(0).EndsWith("*") Then
                        v(0) = v(0).Substring(0, v(0).Length - 1)
                    End If
                    rowDay("Rank") = v(0)
                    rowDay("Status") = v(1)
                    rowDay("Pilot") = v(2)
                    rowDay("CN") = v(3)
                    rowDay("RN") = v(4)
                    rowDay("Plane") = v(5)
                    rowDay("Dist") = ToNumber(v(6))
                    rowDay("Time") = v(7)
                    rowDay("Speed") = ToNumber(v(8))
                    rowDay("Penalty") = ToNumber(v(9))
                    rowDay("Score") = ToNumber(v(10))
                    tbl.Rows.Add(rowDay)
                    vv(0) = v(2)
                    vv(1) = v(3)
                    ' A pilot's first day creates the total row, and later days only fill their
                    ' own column. Days a pilot is missing from stay empty, which FAV and
                    ' RankingList treat as not flown.
                    Dim rowTot As DataRow = tot.Rows.Find(vv)
                    If rowTot Is Nothing Then
                        rowTot = tot.NewRow
                        rowTot("Pilot") = v(2)
                        rowTot("CN") = v(3)
                        rowTot("RN") = v(4)
                        rowTot(spa1) = ToNumber(v(10))
                        tot.Rows.Add(rowTot)
                    Else
                        rowTot(spa1) = ToNumber(v(10))
                    End If
                End If
            End While
        End Using
    End Sub

    ''' <summary>
    ''' Splits at the first space into number and unit: "512.3 km" gives 512.3, "84.7 km/h" gives
    ''' 84.7, and "845 p" gives 845 as a whole number. Text without a space, or with any other unit,
    ''' returns 0.
    ''' </summary>
    Private Function ToNumber(ByVal v As String) As Double
        v = v.Trim
        Dim z = v.IndexOf(" "c)
        Dim id As String
        Dim nu As String
        Dim x As Double
        If z <> -1 Then
            id = v.Substring(z + 1)
            nu = v.Substring(0, z)
            Select Case id
                Case "km"
                    x = Val(nu)
                Case "km/h"
                    x = Val(nu)
                Case "p"
                    x = CInt(Val(nu))
            End Select
        End If
        Return x
    End Function

    ''' <summary>
    ''' Binds a view of the day table filtered to one day. Column 0 is Day and is hidden, since
    ''' every shown row has the same value. Rank, Dist, Speed, Penalty and Score are right-aligned,
    ''' and Dist and Speed get their units.
    ''' </summary>
    Private Sub ShowDay(ByVal d As Integer)
        Dim dv As New DataView(tbl)
        dv.RowFilter = "Day = " & d.ToString
        dgvDay.DataSource = dv
        With dgvDay
            .Columns(0).Visible = False
            For i = 0 To .Columns.Count - 1
                Select Case i
                Case 1, 7, 9, 10, 11
                    .Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                End Select
            Next
            .Columns(7).DefaultCellStyle.Format = "0.0 km"
            .Columns(9).DefaultCellStyle.Format = "0.0 km/h"
            .AutoResizeColumns()
        End With
    End Sub

    Private Sub coDay_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles coDay.SelectedIndexChanged
        ShowDay(CInt(coDay.SelectedItem))
        CalcTotPts()
    End Sub

    ''' <summary>
    ''' Totals for days 1 to the selected day are computed in place in tot, then ranked, then shown
    ''' through a view sorted by Total descending. The colours are set after binding because
    ''' SetForeColor works on grid rows, not table rows.
    ''' </summary>
    Private Sub CalcTotPts()
        ' Init leaves the tables unbuilt while CompMan.set is missing.
        If tot Is Nothing Then Exit Sub
        Dim MaxDay = CInt(coDay.SelectedItem)
        If optBestOf.Checked Then
            BestOf(MaxDay)
        Else
            FAV(MaxDay)
        End If
        RankTot()
        Dim dv As New DataView(tot)
        dv.Sort = "Total DESC"
        dgvTot.DataSource = dv
        For i = 0 To dgvTot.Rows.Count - 1
            SetForeColor(dgvTot.Rows(i), MaxDay, i)
        Next
        ' Every column except Pilot (1) gets a fixed width: RN gets 60 and the others 40.
        For j = 0 To dgvTot.Columns.Count - 1
            Select Case j
            Case 0, 2, 4, Is > 4
                dgvTot.Columns(j).Width = 40
            Case 3
                dgvTot.Columns(j).Width = 60
            End Select
        Next
        ' Day columns after the selected day stay in the table but are hidden; column j holds day
        ' j - 4 and is shown while that day is at most MaxDay.
        For j = 5 To dgvTot.Columns.Count - 1
            If j <= MaxDay + 4 Then
                dgvTot.Columns(j).Visible = True
            Else
                dgvTot.Columns(j).Visible = False
            End If
            dgvTot.Columns(j).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Next j
        dgvTot.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvTot.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        ' Rank through Total stay frozen while the day columns scroll, with a thicker divider
        ' after Total.
        For i = 0 To 4
            dgvTot.Columns(i).Frozen = True
        Next
        dgvTot.Columns(4).DividerWidth = 2
    End Sub

    ''' <summary>
    ''' Gives ranks 1 to n by repeatedly picking the largest Total left. Picked entries are set to
    ''' -1, so the scan relies on totals of zero or more. Equal totals get consecutive ranks, with
    ''' the earlier table row first; index 0 of the array is unused.
    ''' </summary>
    Private Sub RankTot()
        Dim n = tot.Rows.Count
        Dim ra(n) As Integer
        For i = 1 To n
            ra(i) = CInt(tot.Rows(i - 1)(4))
        Next
        For r = 1 To n
            Dim mx = -1
            Dim im As Integer = 0
            For j = 1 To n
                If ra(j) > mx Then
                    mx = ra(j)
                    im = j
                End If
            Next
            tot.Rows(im - 1)(0) = r
            ra(im) = -1
        Next
    End Sub

    ''' <summary>
    ''' Returns the mean of the first mi factors, with days past the end of the list counting as 0.
    ''' With 0.9/0.6/0.3, mi 2 gives 0.75 and mi 4 gives 1.8 / 4 = 0.45; mi 0 returns 0 before any
    ''' division.
    ''' </summary>
    Private Function fq(ByVal mi As Integer) As Double
        If mi = 0 Then Return 0
        Dim ft As Double = 0
        For j = 0 To mi - 1
            If j < FaLi.Length Then
                ft += FaLi(j)
            End If
        Next
        Return ft / mi
    End Function

    ''' <summary>
    ''' A positive value with a fraction of exactly .5 is rounded up, where CInt would round to
    ''' even: 2.5 gives 3, not 2. Other values go through CInt, so 2.4 gives 2 and 2.6 gives 3.
    ''' </summary>
    Private Function RoundToInt(ByVal r As Double) As Integer
        Dim d = r - Fix(r)
        If d = 0.5 Then
            Return CInt(Fix(r) + 1)
        Else
            Return CInt(r)
        End If
    End Function

    ''' <summary>
    ''' Rebuilds FaLi from the current factor text, so edits take effect without a Reset. Day i is
    ''' read from column i + 4, and an empty cell counts as a missed day. A pilot with no flown days
    ''' gets 0.
    ''' </summary>
    Private Sub FAV(ByVal MaxDay As Integer)
        CreateFaLi()
        For Each row As DataRow In tot.Rows
            Dim ftot As Double = 0
            Dim nTot As Integer = 0
            For i = 1 To MaxDay
                If row(i + 4).ToString <> "" Then
                    nTot += 1
                    ftot += row(i + 4)
                End If
            Next
            Dim total As Integer
            If nTot > 0 Then
                ftot /= nTot
                Dim nMissed As Integer = MaxDay - nTot
                ' Averages only the flown days, then credits each missed day with the mean of the
                ' first nMissed factors. Example with factors 90/60/30, MaxDay 4 and three flown days
                ' averaging 800: 800 * (3 + 1 * 0.9) = 3120.
                total = RoundToInt(ftot * (nTot + nMissed * fq(nMissed)))
            Else
                total = 0
            End If
            row("Total") = total
        Next
    End Sub

    ''' <summary>
    ''' nbest is the share of days that counts, rounded with RoundToInt: 5 days at 50 percent gives
    ''' 2.5, so 3. Each pilot's nbest highest scores are summed, and a pilot with fewer flown days
    ''' sums all of them.
    ''' </summary>
    Private Sub BestOf(ByVal MaxDay As Integer)
        Dim ntot As Integer
        Dim nbest As Integer
        Dim RaLi(MaxDay) As Integer
        For Each row As DataRow In tot.Rows
            ' RankingList refills RaLi so that RaLi(0) is the number of flown days and RaLi(1)
            ' onward are day numbers by falling score; 4 + RaLi(j) is then that day's column.
            RankingList(row, RaLi)
            ntot = 0
            nbest = RoundToInt(MaxDay * CDbl(txtBestOf.Text) / 100)
            For j = 1 To nbest
                If j <= RaLi(0) Then
                    ntot += row(4 + RaLi(j))
                End If
            Next
            row("Total") = ntot
        Next
    End Sub

    ''' <summary>
    ''' Marks in red the day scores that BestOf counted for this grid row, finding the row again in
    ''' tot by Pilot and CN from grid cells 1 and 2. TotZeile later reads these colours to shade
    ''' counted days in the HTML. In factor-average mode all day cells are black.
    ''' </summary>
    Private Sub SetForeColor(ByVal row As DataGridViewRow, ByVal maxday As Integer, ByVal z As Integer)
        Dim RaLi(maxday) As Integer
        Dim values(1) As String

        If optBestOf.Checked Then
            values(0) = CStr(row.Cells(1).Value)
            values(1) = CStr(row.Cells(2).Value)
            Dim rowsearch As DataRow = tot.Rows.Find(values)
            ' Day cells are reset to black first, so marks from an earlier calculation do not
            ' remain.
            For d = 1 To maxday
                row.Cells(d + 4).Style.ForeColor = Color.Black
            Next
            RankingList(rowsearch, RaLi)
            Dim nbest As Integer = RoundToInt(maxday * CDbl(txtBestOf.Text) / 100)
            For i = 1 To RaLi(0)
                If i <= nbest Then
                    row.Cells(RaLi(i) + 4).Style.ForeColor = Color.Red
                Else
                    row.Cells(RaLi(i) + 4).Style.ForeColor = Color.Black
                End If
            Next
        Else
            For d = 1 To maxday
                row.Cells(d + 4).Style.ForeColor = Color.Black
            Next
        End If
    End Sub

    Private Function GetMaxDay() As Integer
        Return CInt(coDay.SelectedItem)
    End Function

    ''' <summary>
    ''' Returns the number of days that count toward a total: the best-of share of the selected day,
    ''' or every day up to it in factor-average mode. The rounding is the same as in BestOf.
    ''' </summary>
    Private Function GetCounted() As Integer
        Dim nbest As Integer
        If optBestOf.Checked Then
            nbest = RoundToInt((CDbl(txtBestOf.Text) / 100) * GetMaxDay())
        Else
            nbest = GetMaxDay()
        End If
        Return nbest
    End Function

    ''' <summary>
    ''' The size of the caller's array sets how many days are ranked; ReDim keeps that size but
    ''' clears every entry, so RaLi(0) starts at 0. Missing days get -1 and are never picked, while
    ''' a score of 0 still beats the start value -1. Equal scores keep the earlier day first.
    ''' </summary>
    Private Sub RankingList(ByVal Row As DataRow, ByRef RaLi() As Integer)
        Dim mx As Integer
        Dim mt As Integer = RaLi.GetUpperBound(0)
        ReDim RaLi(0 To mt)
        Dim d(mt) As Integer
        For j = 1 To mt
            If Row(4 + j).ToString <> "" Then
                d(j) = CInt(Row(4 + j))
                RaLi(0) += 1
            Else
                d(j) = -1
            End If
        Next
        For i = 1 To RaLi(0)
            mx = -1
            For j = 1 To mt
                If d(j) > mx Then
                    mx = d(j)
                    RaLi(i) = j
                End If
            Next
            d(RaLi(i)) = -1
        Next
    End Sub

    ''' <summary>
    ''' Rereads the settings and every day file, so changes to the folder or mode take effect.
    ''' </summary>
    Private Sub btnReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReset.Click
        Init()
        CalcTotPts()
    End Sub

    ''' <summary>
    ''' Shared by both folder buttons, with the label chosen by the sender's name. The dialog starts
    ''' at the label's folder or at Verz. The label takes SelectedPath whatever the dialog result,
    ''' so a cancel keeps the start folder.
    ''' </summary>
    Private Sub btnCSVFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCSVFolder.Click, btnHTMFolder.Click
        Dim bt As Button = CType(sender, Button)
        Dim lb As Label
        If bt.Name = btnCSVFolder.Name Then
            lb = lblCSVFolder
        Else
            lb = lblHTMFolder
        End If
        If lb.Text <> "" Then
            DiaFolder.SelectedPath = lb.Text
        Else
            DiaFolder.SelectedPath = Verz
        End If
        DiaFolder.ShowDialog()
        lb.Text = DiaFolder.SelectedPath
    End Sub

    ''' <summary>
    ''' Writes the eight setting lines in the order Init reads them. Empty texts become "Nothing",
    ''' and an empty percent or factor text is written as its default.
    ''' </summary>
    Private Sub btnSaveSetting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveSetting.Click
        Dim fs As New StreamWriter(Environment.CurrentDirectory & "\CompMan.set")
        If lblCSVFolder.Text = "" Then
            fs.WriteLine("Nothing")
        Else
            fs.WriteLine(lblCSVFolder.Text)
        End If
        If lblHTMFolder.Text = "" Then
            fs.WriteLine("Nothing")
        Else
            fs.WriteLine(lblHTMFolder.Text)
        End If
        If txtDayHTM.Text = "" Then
            fs.WriteLine("Nothing")
        Else
            fs.WriteLine(txtDayHTM.Text)
        End If
        If txtTotalHTM.Text = "" Then
            fs.WriteLine("Nothing")
        Else
            fs.WriteLine(txtTotalHTM.Text)
        End If
        If optBestOf.Checked Then
            fs.WriteLine("Active")
        Else
            fs.WriteLine("Inactive")
        End If
        If txtBestOf.Text = "" Then
            fs.WriteLine("50")
        Else
            fs.WriteLine(txtBestOf.Text)
        End If
        If optFAvg.Checked Then
            fs.WriteLine("Active")
        Else
            fs.WriteLine("Inactive")
        End If
        If txtFactors.Text = "" Then
            fs.WriteLine("90/60/30")
        Else
            fs.WriteLine(txtFactors.Text)
        End If
        fs.Close()
    End Sub

    Private Sub btnSaveDay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveDay.Click
        SaveDayHTM()
    End Sub

    ''' <summary>
    ''' Writes the shown day to a file named Day plus the day item plus .htm, such as Day03.htm, in
    ''' the HTML folder or in Verz. "XXX" in the title text is replaced by the day. With an empty
    ''' title, no html or head tags are opened, only an empty line.
    ''' </summary>
    Private Sub SaveDayHTM()
        If dgvDay.RowCount = 0 Then Exit Sub
        Dim path As String = lblHTMFolder.Text
        If path = "" Then path = Verz
        path &= "\Day" & coDay.SelectedItem & ".htm"
        Dim sw As New StreamWriter(path)
        Dim spa As String = txtDayHTM.Text
        spa = spa.Replace("XXX", CStr(coDay.SelectedItem))
        Dim st As String = ""
        If spa <> "" Then
            st = "<html><head><title>" & spa & "</title></head><body>"
        End If
        sw.WriteLine(st)
        sw.WriteLine("<h2 align=""center"">" & spa & "</h2>")
        sw.WriteLine("<table border=""1"" align=""center"">")        'Table
        sw.WriteLine("<tr bgcolor=""#00FFFF"" align=""center"">")
        sw.WriteLine("<td>Rank</td>")
        sw.WriteLine("<td>Status</td>")
        sw.WriteLine("<td>Pilot</td>")
        sw.WriteLine("<td>CN</td>")
        sw.WriteLine("<td>RN</td>")
        sw.WriteLine("<td>Plane</td>")
        sw.WriteLine("<td>Dist</td>")
        sw.WriteLine("<td>Time</td>")
        sw.WriteLine("<td>Speed</td>")
        sw.WriteLine("<td>Penalty</td>")
        sw.WriteLine("<td>Score</td>")
        sw.WriteLine("</tr>")
        ' Rows come from the grid, so they follow its current filter and order.
        For i = 0 To dgvDay.RowCount - 1
            TabZeile(sw, i)
        Next
        sw.WriteLine("</table></body></html>")
        sw.Close()
        MessageBox.Show("File saved as 'Day" & coDay.Text & ".htm'!")
    End Sub

    ''' <summary>
    ''' Copies grid cells 1 to 11 and skips Day, so d(0) is Rank through d(10) Score. Dist gets its
    ''' unit back, a zero speed is left blank, and empty values become a non-breaking space entity
    ''' so no table cell is empty.
    ''' </summary>
    Private Sub TabZeile(ByVal sw As StreamWriter, ByVal z As Integer)
        Dim d(10) As String
        For i = 0 To 10
            d(i) = dgvDay.Rows(z).Cells(i + 1).Value.ToString
            Select Case i
                Case 6
                    If IsNumeric(d(i)) Then
                        d(i) = CDbl(d(i)).ToString("0.0 km")
                    End If
                Case 8
                    If IsNumeric(d(i)) Then
                        Dim k = CDbl(d(i))
                        If k = 0 Then
                            d(i) = ""
                        Else
                            d(i) = k.ToString("0.0 km/h")
                        End If
                    End If
            End Select
        Next i
        ' Even rows get a shaded background, giving alternating stripes that start with the first
        ' data row.
        If z Mod 2 = 0 Then
            sw.WriteLine("<tr bgcolor=""#F0EBD7"">")
        Else
            sw.WriteLine("<tr>")
        End If
        For i = 0 To 10
            If d(i) = "" Then d(i) = "&#160"
            Select Case i
                Case 1
                    sw.WriteLine("<td align=""center"">" & d(i) & "</td>")
                Case 0, 6, 8, 9, 10
                    sw.WriteLine("<td align=""right"">" & d(i) & "</td>")
                Case Else
                    sw.WriteLine("<td>" & d(i) & "</td>")
            End Select
        Next
        sw.WriteLine("</tr>")
    End Sub

    Private Sub btnSaveTotal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveTotal.Click
        SaveTotalHTM()
    End Sub

    ''' <summary>
    ''' Writes the totals grid to a file named Total plus the day item plus .htm, with day columns 1
    ''' to the selected day. The rows follow the grid, so they come in Total order.
    ''' </summary>
    Private Sub SaveTotalHTM()
        If dgvTot.RowCount = 0 Then Exit Sub
        Dim path As String = lblHTMFolder.Text
        If path = "" Then path = Verz
        path &= "\Total" & coDay.SelectedItem & ".htm"
        Dim sw As New StreamWriter(path)
        Dim spa As String = txtTotalHTM.Text
        spa = spa.Replace("XXX", CStr(coDay.SelectedItem))
        Dim st As String = ""
        If spa <> "" Then
            st = "<html><head><title>" & spa & "</title></head><body>"
        End If
        sw.WriteLine(st)
        sw.WriteLine("<h2 align=""center"">" & spa & "</h2>")
        sw.WriteLine("<table border=""1"" align=""center"">")        'Table
        sw.WriteLine("<tr bgcolor=""#00FFFF"" align=""center"">")
        sw.WriteLine("<td>Rank</td>")
        sw.WriteLine("<td>Pilot</td>")
        sw.WriteLine("<td>CN</td>")
        sw.WriteLine("<td>Total</td>")
        Dim d = CInt(coDay.SelectedItem)
        For i = 1 To d
            sw.WriteLine("<td>Day" & i.ToString("00") & "</td>")
        Next
        For z = 0 To dgvTot.RowCount - 1
            TotZeile(sw, z)
        Next
        sw.WriteLine("</table></body></html>")
        sw.Close()
        MessageBox.Show("File saved as 'Total" & coDay.Text & ".htm'!")
    End Sub

    ''' <summary>
    ''' Skips RN: h(0) to h(2) are grid cells Rank, Pilot and CN, and from h(3) on each entry takes
    ''' cell i + 1, so h(3) is Total and h(4) onward are days 1 to d. Day cells whose colour is not
    ''' black were counted by BestOf and get a pink background.
    ''' </summary>
    Private Sub TotZeile(ByVal sw As StreamWriter, ByVal z As Integer)
        Dim d = CInt(coDay.SelectedItem)
        Dim h(d + 3) As String
        For i = 0 To d + 3
            If i < 3 Then
                h(i) = dgvTot.Rows(z).Cells(i).Value.ToString
            Else
                h(i) = dgvTot.Rows(z).Cells(i + 1).Value.ToString
            End If
        Next
        If z Mod 2 = 0 Then
            sw.WriteLine("<tr bgcolor=""#F0EBD7"">")
        Else
            sw.WriteLine("<tr>")
        End If
        For i = 0 To d + 3
            If h(i) = "" Then h(i) = "&#160"
            Select Case i
                Case 1, 2
                    sw.WriteLine("<td>" & h(i) & "</td>")
                Case 0, 3
                    sw.WriteLine("<td align=""right"">" & h(i) & "</td>")
                Case Is > 3
                    If dgvTot.Rows(z).Cells(i + 1).Style.ForeColor = Color.Black Then
                        sw.WriteLine("<td align=""right"">" & h(i) & "</td>")
                    Else
                        sw.WriteLine("<td bgcolor=""#FFCCCC"" align=""right"">" & h(i) & "</td>")
                    End If
            End Select
        Next
        sw.WriteLine("</tr>")
    End Sub

    ''' <summary>
    ''' Only the first paint after each Init recalculates; clearing start keeps later paints from
    ''' running CalcTotPts again.
    ''' </summary>
    Private Sub dgvTot_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles dgvTot.Paint
        If start Then CalcTotPts()
        start = False
    End Sub

    Private Sub btnInfo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnInfo.Click
        frmInfo.ShowDialog()
    End Sub
End Class
