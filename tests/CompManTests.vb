''' <summary>
''' The jobs of CompMan through its main window. The shipped days (days/) score the pilots per day:
''' Anna Berg 1000, 480, 1000, 700, 820; Carl Dorn 905, 1000, -, 870, 1000;
''' Eva Falk 640, 930, 910, 1000, 760; Gus Hahn 500, -, -, 600, -.
''' </summary>
Public Class CompManTests

    ''' <summary>
    ''' BestOf active at 50 percent, F-Average inactive, factors 90/60/30; split on commas, these
    ''' become the last four of the eight setting lines.
    ''' </summary>
    Private Const BestOf50 As String = "Active,50,Inactive,90/60/30"

    Private Shared Sub Settings(ByVal s As Session, ByVal csv As String, ByVal htm As String, ByVal dayTitle As String, ByVal totalTitle As String, ByVal rule As String)
        ' Writes the eight lines of CompMan.set in the order Session.Settings documents: the
        ' folder and title values first, then the rule split at its commas. The tests show that
        ' the literal "Nothing" makes the program read and write files in the working folder and
        ' leaves titles empty.
        s.Settings({csv, htm, dayTitle, totalTitle}.Concat(rule.Split(","c)).ToArray())
    End Sub

    ''' <summary>"Rank Pilot Total" for each row of the Total tab, in the order shown.</summary>
    Private Shared Function Ranking(ByVal s As Session) As String
        ' Cell values are joined as displayed, so a rounded total such as 4624 is compared as
        ' text.
        Return String.Join(" | ", s.Rows("dgvTot").Select(Function(r) r.Cells("Rank").Value & " " & r.Cells("Pilot").Value & " " & r.Cells("Total").Value))
    End Function

    ''' <summary>The days shown in red for each row of the Total tab, in the order shown.</summary>
    Private Shared Function RedDays(ByVal s As Session, ByVal days As Integer) As String
        ' For each row, takes the numbers 1 to days whose DayNN cell has a red fore colour and
        ' joins them with commas. A row without red days gives an empty part, so four such rows
        ' read " |  |  | ".
        Return String.Join(" | ", s.Rows("dgvTot").Select(Function(r) String.Join(",", Enumerable.Range(1, days).Where(Function(d) r.Cells("Day" & d.ToString("00")).Style.ForeColor = Color.Red))))
    End Function

    <Fact>
    Public Sub Start_ListsTheDaysInOrderAndShowsTheLatest()
        ' Each Session has its own temporary working folder. Start makes it current and Dispose
        ' deletes it, so files written by one test never reach another.
        Using s As New Session
            ' Session copies the five days last-first into a csv subfolder, so the sorted list
            ' below cannot come from the folder order.
            Settings(s, s.Days("csv", 1, 2, 3, 4, 5), "Nothing", "Nothing", "Nothing", BestOf50)
            s.Start()
            Dim coDay = s.Find(Of ComboBox)("coDay")
            Assert.Equal({"01", "02", "03", "04", "05"}, coDay.Items.Cast(Of String))
            ' The last day is chosen on start, so the day grid shows day 5.
            Assert.Equal("05", coDay.SelectedItem)
            ' Gus Hahn has no day-5 score and is missing; the others are sorted by score, highest
            ' first.
            Assert.Equal({"Carl Dorn", "Anna Berg", "Eva Falk"}, s.Column("dgvDay", "Pilot"))
            Assert.Equal({"1000", "820", "760"}, s.Column("dgvDay", "Score"))
            ' Start stays on the first tab when the setting loads and day files exist.
            Assert.Equal(0, s.Find(Of TabControl)("tbCtrl").SelectedIndex)
            Assert.Empty(s.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub Start_WithoutSettingFile_AsksForTheSettingWithDefaults()
        Using s As New Session
            ' No CompMan.set is written, and the day files sit in the working folder itself.
            s.Days(".", 1, 2)
            s.Start()
            Assert.Equal({"Set the folder with the CSV-files, press 'Save Setting' and 'Reset'!"}, s.Messages)
            ' Tab 2 holds the setting controls and is opened so they can be filled in.
            Assert.Equal(2, s.Find(Of TabControl)("tbCtrl").SelectedIndex)
            Assert.True(s.Find(Of RadioButton)("optBestOf").Checked)
            Assert.Equal("90/60/30", s.Find(Of TextBox)("txtFactors").Text)
            Assert.Equal("", s.Find(Of Label)("lblCSVFolder").Text)
            ' The tables are not built yet: neither the Total tab nor Reset may fail on them.
            s.Find(Of TabControl)("tbCtrl").SelectedIndex = 1
            s.Find(Of DataGridView)("dgvTot").Refresh()
            Assert.False(s.Form.IsDisposed)
            s.Click("btnReset")
            ' Reset shows one more message box instead of failing; its text is not checked.
            Assert.Equal(2, s.Messages.Count)
        End Using
    End Sub

    <Fact>
    Public Sub Start_WithoutDayFile_SaysSo()
        ' The working folder without DAY files, then a CSV folder that is gone.
        For Each gone In {False, True}
            Using s As New Session
                ' gone is a path under Work that is never created; "Nothing" falls back to the
                ' working folder, which holds no day files here.
                Settings(s, If(gone, Path.Combine(s.Work, "gone"), "Nothing"), "Nothing", "Nothing", "Nothing", BestOf50)
                s.Start()
                Assert.Equal({"No 'DAYxx.csv' file found!"}, s.Messages)
                Assert.Empty(s.Find(Of ComboBox)("coDay").Items)
            End Using
        Next
    End Sub

    <Fact>
    Public Sub DayView_ChoosingADayShowsItAndTotalsUpToIt()
        Using s As New Session
            Settings(s, s.Days("csv", 1, 2, 3, 4, 5), "Nothing", "Nothing", "Nothing", BestOf50)
            s.Start()
            ' Choosing a day in code reloads both grids up to that day.
            s.Find(Of ComboBox)("coDay").SelectedItem = "04"
            Assert.Equal({"Eva Falk", "Carl Dorn", "Anna Berg", "Gus Hahn"}, s.Column("dgvDay", "Pilot"))
            Assert.Equal({"1000", "870", "700", "600"}, s.Column("dgvDay", "Score"))
            ' Two best of four days.
            Assert.Equal("1 Anna Berg 2000 | 2 Eva Falk 1930 | 3 Carl Dorn 1905 | 4 Gus Hahn 1100", Ranking(s))
            ' Best two of days 1 to 4: Anna 1000+1000, Eva 1000+930, Carl 1000+905, Gus 600+500.
            Dim grid = s.Find(Of DataGridView)("dgvTot")
            ' Total columns after the chosen day are hidden but still exist.
            Assert.True(grid.Columns("Day04").Visible)
            Assert.False(grid.Columns("Day05").Visible)
        End Using
    End Sub

    <Fact>
    Public Sub BestOf_SumsTheBestHalfRoundedUpInRed()
        Using s As New Session
            Settings(s, s.Days("csv", 1, 2, 3, 4, 5), "Nothing", "Nothing", "Nothing", BestOf50)
            s.Start()
            ' 50% of five days is 2.5, so three days count; Gus Hahn flew two, both count.
            Assert.Equal("1 Carl Dorn 2905 | 2 Eva Falk 2840 | 3 Anna Berg 2820 | 4 Gus Hahn 1100", Ranking(s))
            ' Counted days in ranking order: Carl 905+1000+1000, Eva 930+910+1000, Anna
            ' 1000+1000+820 from days 1, 3 and 5, and Gus both flown days.
            Assert.Equal("1,2,5 | 2,3,4 | 1,3,5 | 1,4", RedDays(s, 5))
        End Using
    End Sub

    <Fact>
    Public Sub FAverage_CreditsMissedDaysWithTheMeanOfTheFirstFactors()
        Using s As New Session
            ' Same percentage, but F-Average is active and BestOf inactive.
            Settings(s, s.Days("csv", 1, 2, 3, 4, 5), "Nothing", "Nothing", "Nothing", "Inactive,50,Active,90/60/30")
            s.Start()
            ' Carl Dorn: 943.75 * (4 + 0.9); Gus Hahn: 550 * (2 + 3 * 0.6).
            Assert.Equal("1 Carl Dorn 4624 | 2 Eva Falk 4240 | 3 Anna Berg 4000 | 4 Gus Hahn 2090", Ranking(s))
            ' Eva and Anna flew all five days, so their totals are the plain sums 4240 and 4000.
            ' Under F-Average no day is red.
            Assert.Equal(" |  |  | ", RedDays(s, 5))
        End Using
    End Sub

    <Fact>
    Public Sub SaveSetting_WritesEightLinesThatResetReadsBack()
        Using s As New Session
            ' Five days lie in the working folder and two in "two"; after Reset only the latter
            ' may show.
            s.Days(".", 1, 2, 3, 4, 5)
            Dim two = s.Days("two", 1, 2)
            Settings(s, "Nothing", "Nothing", "Nothing", "Nothing", BestOf50)
            s.Start()
            s.Find(Of TabControl)("tbCtrl").SelectedIndex = 2
            ' The folder label is written directly rather than through the folder dialog.
            s.Find(Of Label)("lblCSVFolder").Text = two
            s.Find(Of TextBox)("txtDayHTM").Text = "Day XXX"
            ' Checking optFAvg clears optBestOf, so the save writes Inactive and then Active.
            s.Find(Of RadioButton)("optFAvg").Checked = True
            s.Find(Of TextBox)("txtBestOf").Text = "40"
            s.Find(Of TextBox)("txtFactors").Text = "80/50"
            s.Click("btnSaveSetting")
            ' Entries left untouched keep their loaded "Nothing"; the order matches
            ' Session.Settings.
            Assert.Equal({two, "Nothing", "Day XXX", "Nothing", "Inactive", "40", "Active", "80/50"}, File.ReadAllLines(Path.Combine(s.Work, "CompMan.set")))

            ' These edits are not saved, so Reset must restore the saved values over them.
            s.Find(Of RadioButton)("optBestOf").Checked = True
            s.Find(Of TextBox)("txtFactors").Text = ""
            s.Click("btnReset")
            Assert.True(s.Find(Of RadioButton)("optFAvg").Checked)
            Assert.Equal("80/50", s.Find(Of TextBox)("txtFactors").Text)
            ' Reset rereads the CSV folder from the saved setting, so only the two days of "two"
            ' appear.
            Assert.Equal({"01", "02"}, s.Find(Of ComboBox)("coDay").Items.Cast(Of String))
            ' The total grid is rebuilt for two days. The three pilots who flew both days get
            ' plain sums, e.g. Carl 905 + 1000.
            Assert.Equal(7, s.Find(Of DataGridView)("dgvTot").Columns.Count)
            ' Gus Hahn missed day 2: 500 * (1 + 0.8).
            Assert.Equal("1 Carl Dorn 1905 | 2 Eva Falk 1570 | 3 Anna Berg 1480 | 4 Gus Hahn 900", Ranking(s))
        End Using
    End Sub

    <Fact>
    Public Sub SaveDay_WritesTheDayPageIntoTheHtmFolder()
        Using s As New Session
            ' A real folder, since the HTM folder setting decides where the page is written.
            Dim htm = Directory.CreateDirectory(Path.Combine(s.Work, "htm")).FullName
            Settings(s, s.Days("csv", 1, 2, 3, 4, 5), htm, "Results day XXX", "Nothing", BestOf50)
            s.Start()
            ' XXX in the day title is replaced by the chosen day's two-digit number, as the title
            ' and h2 lines below show.
            s.Find(Of ComboBox)("coDay").SelectedItem = "04"
            s.Click("btnSaveDay")
            Assert.Equal({"File saved as 'Day04.htm'!"}, s.Messages)
            Dim page = File.ReadAllLines(Path.Combine(htm, "Day04.htm"))
            Assert.Equal("<html><head><title>Results day 04</title></head><body>", page(0))
            Assert.Equal("<h2 align=""center"">Results day 04</h2>", page(1))
            ' Skipping four lines from the pilot cell passes CN, RN and Plane and lands on Dist.
            Dim i = Array.IndexOf(page, "<td>Gus Hahn</td>")
            ' Dist, Time, Speed, Penalty, Score: an empty time and a speed of 0 give empty cells.
            Assert.Equal({"<td align=""right"">220.0 km</td>", "<td>&#160</td>", "<td align=""right"">&#160</td>", "<td align=""right"">0</td>", "<td align=""right"">600</td>"}, page.Skip(i + 4).Take(5))
            ' Each of the four day-4 pilots has one registration cell starting with D-.
            Assert.Equal(4, page.Count(Function(l) l.StartsWith("<td>D-")))
        End Using
    End Sub

    <Fact>
    Public Sub SaveTotal_WritesTheTotalPageWithTheCountedDaysShaded()
        Using s As New Session
            s.Days(".", 1, 2, 3, 4, 5)
            ' With HTM folder "Nothing", the page lands in the working folder, which is current
            ' since Start.
            Settings(s, "Nothing", "Nothing", "Nothing", "Total after day XXX", BestOf50)
            s.Start()
            ' No day was chosen, so the total runs through the latest day, 05.
            s.Click("btnSaveTotal")
            Assert.Equal({"File saved as 'Total05.htm'!"}, s.Messages)
            Dim page = File.ReadAllLines(Path.Combine(s.Work, "Total05.htm"))
            Assert.Equal("<html><head><title>Total after day 05</title></head><body>", page(0))
            Assert.Contains("<td>Day05</td>", page)
            ' Skip(i - 1) starts at the rank cell before the pilot: rank, pilot, CN and total,
            ' then one cell per day.
            Dim i = Array.IndexOf(page, "<td>Carl Dorn</td>")
            ' Carl's counted days 1, 2 and 5 are shaded like the red grid cells. His missed day 3
            ' is a blank cell and day 4 is unshaded.
            Assert.Equal({"<td align=""right"">1</td>", "<td>Carl Dorn</td>", "<td>CD</td>", "<td align=""right"">2905</td>",
                          "<td bgcolor=""#FFCCCC"" align=""right"">905</td>", "<td bgcolor=""#FFCCCC"" align=""right"">1000</td>",
                          "<td align=""right"">&#160</td>", "<td align=""right"">870</td>", "<td bgcolor=""#FFCCCC"" align=""right"">1000</td>"}, page.Skip(i - 1).Take(9))
            ' Counted days over all rows are 3 + 3 + 3 + 2 for Gus, giving 11 shaded cells.
            Assert.Equal(11, page.Count(Function(l) l.Contains("#FFCCCC")))
        End Using
    End Sub

    <Fact>
    Public Sub SaveDay_WithoutTitle_WritesNoHead()
        Using s As New Session
            s.Days(".", 1)
            ' With both titles "Nothing", the head line is empty and the h2 has no text.
            Settings(s, "Nothing", "Nothing", "Nothing", "Nothing", BestOf50)
            s.Start()
            s.Click("btnSaveDay")
            Dim page = File.ReadAllLines(Path.Combine(s.Work, "Day01.htm"))
            Assert.Equal({"", "<h2 align=""center""></h2>"}, page.Take(2))
        End Using
    End Sub

    <Fact>
    Public Sub DayFile_ReadsTheUnitsAndDropsTheRankStar()
        Using s As New Session
            ' A day file written here takes the place of the shipped ones, with units after the
            ' values and a star on rank 1.
            File.WriteAllLines(Path.Combine(s.Work, "DAY01.csv"), {
                "Rank,Status,Pilot,CN,RN,Plane,Dist,Time,Speed,Penalty,Score",
                "1*,,Ida Kurz,IK,D-1111,LS4,12.34 km,1:00:00,95.3 km/h,5 p,850.6 p",
                "2,,Jan Lenz,JL,D-2222,LS4,80 mi,1:10:00,40 mph,5,850 pts"})
            Settings(s, "Nothing", "Nothing", "Nothing", "Nothing", BestOf50)
            s.Start()
            ' The star after 1 is dropped from the rank.
            Assert.Equal({"1", "2"}, s.Column("dgvDay", "Rank"))
            ' The first row's km, km/h and p values are read. The second row's mi, mph, bare 5 and
            ' pts all come out as 0.
            Assert.Equal({"12.34", "0"}, s.Column("dgvDay", "Dist"))
            Assert.Equal({"95.3", "0"}, s.Column("dgvDay", "Speed"))
            Assert.Equal({"5", "0"}, s.Column("dgvDay", "Penalty"))
            ' 850.6 p is rounded to 851.
            Assert.Equal({"851", "0"}, s.Column("dgvDay", "Score"))
        End Using
    End Sub

    <Fact>
    Public Sub FolderButtons_OpenAtTheLabelsFolderAndTakeTheChosenOne()
        Using s As New Session
            s.Days(".", 1)
            Dim htm = Directory.CreateDirectory(Path.Combine(s.Work, "htm")).FullName
            Dim chosen = Directory.CreateDirectory(Path.Combine(s.Work, "chosen")).FullName
            Settings(s, "Nothing", htm, "Nothing", "Nothing", BestOf50)
            s.Start()
            s.Find(Of TabControl)("tbCtrl").SelectedIndex = 2
            ' DiaFolder is a non-public property, fetched by reflection so the dialog's path can
            ' be read and set.
            Dim dia = CType(s.Form.GetType().GetProperty("DiaFolder", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(s.Form), FolderBrowserDialog)
            Dim presets As New List(Of String)
            ' The Session timer calls this for the folder dialog: it notes the preset path, picks
            ' chosen and presses OK.
            s.OnDialog = Sub(f)
                             presets.Add(dia.SelectedPath)
                             dia.SelectedPath = chosen
                             f.Controls.OfType(Of Button).First(Function(b) b.Text = "OK").PerformClick()
                         End Sub
            s.Click("btnCSVFolder")
            Assert.Equal(chosen, s.Find(Of Label)("lblCSVFolder").Text)
            ' The CSV button leaves the HTM label unchanged.
            Assert.Equal(htm, s.Find(Of Label)("lblHTMFolder").Text)
            s.Click("btnHTMFolder")
            Assert.Equal(chosen, s.Find(Of Label)("lblHTMFolder").Text)
            ' Without a CSV folder the dialog opens at the working folder.
            Assert.Equal({s.Work, htm}, presets)
        End Using
    End Sub

    <Fact>
    Public Sub Info_OpensTheDialogAndOkClosesIt()
        Using s As New Session
            s.Days(".", 1)
            Settings(s, "Nothing", "Nothing", "Nothing", "Nothing", BestOf50)
            s.Start()
            Dim info As Form = Nothing
            s.OnDialog = Sub(f)
                             info = f
                             ' The info dialog carries a label with the main window's caption.
                             Assert.Contains(f.Controls.OfType(Of Label), Function(l) l.Text = s.Form.Text)
                             ' Pressing OK runs frmInfo's click handler, which closes the dialog.
                             CType(f.Controls.Find("btnOK", True)(0), Button).PerformClick()
                         End Sub
            s.Click("btnInfo")
            Assert.Equal("frmInfo", info.Name)
            Assert.Equal("Info", info.Text)
            ' After closing, the dialog is no longer visible.
            Assert.False(info.Visible)
        End Using
    End Sub
End Class
