Imports System.IO
Imports BloodSugarReadings.My

' Drives the forms through their default instances, as the program joins them, on a fresh Blood.mdb.
Public Class MainFormTests
    Implements IDisposable

    ''' <summary>
    ''' Fixed base day for every reading and range, so the expected averages and print lines don't
    ''' depend on today's date.
    ''' </summary>
    Private ReadOnly Day As Date = #3/1/2026#

    Public Sub New()
        ' Each test instance gets its own new temp directory as the current directory, so the
        ' relative paths Blood.mdb and Print.txt stay separate from other tests.
        Directory.SetCurrentDirectory(Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName)
        ' The stub connection keeps only the Data Source key, so this opens SQLite on Blood.mdb in
        ' the new directory.
        Dim connection As New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=Blood.mdb")
        connection.Open()
        ' Blood.sql is read from the test assembly's directory, because the current directory is
        ' now the empty temp one.
        Call New OleDb.OleDbCommand(File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Blood.sql")), connection).ExecuteNonQuery()
        ' Close also disposes this command's statement, so setup leaves no handle on the file for
        ' OpenDatabaseHandles to count.
        connection.Close()
        ' The program starts with First, whose button opens the main form.
        Forms.First.Show()
        Forms.First.btnStart.PerformClick()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Setting a default instance to Nothing disposes that form, so the next test's Forms.First
        ' and Forms.main are built anew instead of keeping this test's state.
        Forms.main = Nothing
        Forms.First = Nothing
        Forms.HP = Nothing
        Forms.Shareware = Nothing
    End Sub

    ''' <summary>
    ''' mcBP is both the day of a submitted reading and the start of a range, so readings must be
    ''' submitted before PickRange sets the range.
    ''' </summary>
    Private Sub Submit(ByVal day As Date, ByVal reading As String)
        Forms.main.mcBP.SetDate(day)
        Forms.main.tbReading.Text = reading
        Forms.main.btnSubmit.PerformClick()
    End Sub

    ' Clicks the button and closes the modal message box that it shows, if any: gives that box's text.
    Private Function ClickAndCloseMessage(ByVal button As Button) As String
        Dim message As String = Nothing
        ' PerformClick blocks while a modal box is up, but that box runs a message loop that still
        ' fires this timer's Tick, letting the handler find and close it.
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   For Each form As Form In Application.OpenForms
                                       If form.GetType().Name = "MessageBoxForm" Then
                                           ' Stopping first keeps a later tick from looking again;
                                           ' Exit For is needed because closing the form changes
                                           ' Application.OpenForms mid-loop.
                                           timer.Stop()
                                           ' MessageBoxForm and msgbox_text are Mono's Windows
                                           ' Forms internals, read by reflection since the box
                                           ' exposes no text.
                                           message = form.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(form)
                                           form.Close()
                                           Exit For
                                       End If
                                   Next
                               End Sub
        timer.Start()
        button.PerformClick()
        timer.Dispose()
        ' Stays Nothing when the click showed no box, which is what the Assert.Null checks rely
        ' on.
        Return message
    End Function

    ' How many handles this process holds open on this test's Blood.mdb.
    Private Function OpenDatabaseHandles() As Integer
        ' On Linux, ls -l over /proc/<pid>/fd prints each open descriptor's target path.
        Dim fds As String = Process.Start(New ProcessStartInfo("ls", "-l /proc/" & Process.GetCurrentProcess().Id & "/fd") With {.UseShellExecute = False, .RedirectStandardOutput = True}).StandardOutput.ReadToEnd()
        ' The path is escaped so its dots match only dots; each match is one descriptor open on
        ' the file.
        Return Text.RegularExpressions.Regex.Matches(fds, Text.RegularExpressions.Regex.Escape(Path.GetFullPath("Blood.mdb"))).Count
    End Function

    Private Sub PickRange(ByVal startDay As Date, ByVal endDay As Date)
        Forms.main.mcBP.SetDate(startDay)
        Forms.main.mcBPE.SetDate(endDay)
    End Sub

    ' Submits the readings of the two days in the range, and one after it.
    Private Sub SubmitReadings()
        ' Days 1 and 2 hold 100 and 120, so the mean is (100 + 120) / 2 = 110; the 500 on day 3
        ' lies outside the range and must never show.
        Submit(Day, "100")
        Submit(Day.AddDays(1), "120")
        Submit(Day.AddDays(2), "500")
        PickRange(Day, Day.AddDays(1))
    End Sub

    <Fact>
    Public Sub StartButtonShowsMainAndHidesFirst()
        Assert.True(Forms.main.Visible)
        Assert.False(Forms.First.Visible)
    End Sub

    <Fact>
    Public Sub ShowAverageGivesTheMeanOfTheRange()
        SubmitReadings()
        Forms.main.btnAverage.PerformClick()
        Assert.Equal("110", Forms.main.tbAverage.Text)
        ' Zero handles shows the average's connection and reader were closed after use.
        Assert.Equal(0, OpenDatabaseHandles())
    End Sub

    <Fact>
    Public Sub ShowAverageOverAnEmptyRangeSaysNoReadings()
        Submit(Day, "100")
        ' Days 2 to 4 leave out the only reading, on day 1.
        PickRange(Day.AddDays(1), Day.AddDays(3))
        Forms.main.btnAverage.PerformClick()
        Assert.Equal("No Readings", Forms.main.tbAverage.Text)
        ' An end day before the start day is a range with no days.
        PickRange(Day, Day.AddDays(-1))
        ' Cleared so this check can't pass on the "No Readings" left by the first click.
        Forms.main.tbAverage.Text = ""
        Forms.main.btnAverage.PerformClick()
        Assert.Equal("No Readings", Forms.main.tbAverage.Text)
    End Sub

    <Fact>
    Public Sub SubmitRefusesAReadingThatIsNotANumber()
        Forms.main.tbReading.Text = "abc"
        Dim message As String = ClickAndCloseMessage(Forms.main.btnSubmit)
        Assert.Equal("Must enter a numeric value", message)
        Dim connection As New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=Blood.mdb")
        connection.Open()
        ' No row at all shows the refused reading was never stored.
        Assert.False(New OleDb.OleDbCommand("SELECT Value FROM blood", connection).ExecuteReader().Read())
    End Sub

    <Fact>
    Public Sub PrintRangePrintsTheReadingsAndTheirAverage()
        ' Lower bound for which PDFs count as this test's output; older files under ~/PDF are
        ' ignored.
        Dim started As Date = Date.Now.AddSeconds(-1)
        SubmitReadings()
        Assert.Null(ClickAndCloseMessage(Forms.main.btnPrintRange))
        ' One line per reading in the range, then the average line; day 3's 500 is absent.
        Assert.Equal({"Blood Sugar Monitor Readings", "",
                      CStr(Day) & " ****   100", CStr(Day.AddDays(1)) & " ****   120", "",
                      "Average Between ----   " & Day & " and " & Day.AddDays(1) & " is ****    110"},
                     File.ReadAllLines("Print.txt"))

        ' cups-pdf writes the page that reached the default printer under ~/PDF.
        Dim pdfs As DirectoryInfo = Directory.CreateDirectory(Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF"))
        Dim printed As String = ""
        ' Printing ends after the click returns, so this polls up to 60 times at 500 ms, about 30
        ' seconds.
        For tries As Integer = 1 To 60
            For Each pdf As FileInfo In pdfs.GetFiles("*.pdf")
                ' Once the text holds the second reading, later files are not converted again.
                If pdf.LastWriteTime >= started AndAlso Not printed.Contains("**** 120") Then
                    printed = Process.Start(New ProcessStartInfo("pdftotext", """" & pdf.FullName & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True}).StandardOutput.ReadToEnd()
                End If
            Next
            If printed.Contains("**** 120") Then Exit For
            Threading.Thread.Sleep(500)
        Next
        Assert.Contains("**** 100", printed)
        Assert.Contains("**** 120", printed)
        Assert.Contains("is **** 110", printed)
        Assert.DoesNotContain("500", printed)
        Assert.Equal(0, OpenDatabaseHandles())
    End Sub

    <Fact>
    Public Sub PrintRangeOverAnEmptyRangeEndsInNoReadings()
        PickRange(Day, Day.AddDays(1))
        Assert.Null(ClickAndCloseMessage(Forms.main.btnPrintRange))
        Assert.EndsWith(" is ****    No Readings", File.ReadAllText("Print.txt"))
        ' A reversed range, end before start, must also end in No Readings.
        PickRange(Day.AddDays(1), Day)
        Assert.Null(ClickAndCloseMessage(Forms.main.btnPrintRange))
        Assert.EndsWith(" is ****    No Readings", File.ReadAllText("Print.txt"))
    End Sub

    <Fact>
    Public Sub HelpAndSharewareButtonsOpenTheirWindows()
        Forms.main.btnHelp.PerformClick()
        Assert.True(Forms.HP.Visible)
        ' Only a fragment of each label is checked, so the rest of its wording can change.
        Assert.Contains("Press Submit", Forms.HP.Label1.Text)
        Forms.main.btnShareware.PerformClick()
        Assert.True(Forms.Shareware.Visible)
        Assert.Contains("$15 USD", Forms.Shareware.Label1.Text)
    End Sub
End Class
