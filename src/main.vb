''' <summary>
''' Records blood sugar readings in a local Access database through the Jet OLE DB provider and
''' reports on a day range chosen on two calendars. Each reading is stored against the first
''' calendar's day, with the day written as text. The average and print paths then query one day at
''' a time from the first calendar's day to the second's, matching that same text. Printing builds a
''' report string, writes it to Print.txt and reopens it as the shared reader. The PrintDocument
''' events then draw it: beginprint creates the shared font, pageprint consumes lines from the
''' reader and endprint disposes the font, so both fields are only valid during the Print call.
''' </summary>
Public Class main
    Private v As Integer = 0
    Private strDocument As String
    ''' <summary>
    ''' Data Source is a relative path, so the database file is looked up relative to the process's
    ''' current directory.
    ''' </summary>
    Private strCS As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=Blood.mdb"
    Private pd As System.Drawing.Printing.PrintDocument
    Private pf As System.Drawing.Font

    Private file As System.IO.TextReader
    Private pages As Integer = 0

    Private Sub main_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Focus()
        Me.Show()
        First.Hide()

    End Sub

    Private Sub btnSubmit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSubmit.Click
        ' The later average and report code converts every stored value to a number, so only
        ' numeric text is allowed in.
        If Not IsNumeric(tbReading.Text) Then
            MsgBox("Must enter a numeric value")
            Exit Sub
        End If
        Dim strCommand As String
        Dim Connection As New OleDb.OleDbConnection(strCS)
        Connection.Open()

        strCommand = "INSERT INTO blood VALUES (?, ?)"
        Dim DBCommand As New OleDb.OleDbCommand(strCommand, Connection)
        ' OleDb binds ? placeholders by position, so the date is added before the reading. The
        ' date goes in as the CStr text of the selected day, which is the form the range queries
        ' look up.
        DBCommand.Parameters.AddWithValue("?", CStr(mcBP.SelectionRange.Start.Date()))
        DBCommand.Parameters.AddWithValue("?", tbReading.Text)

        DBCommand.ExecuteNonQuery()
        Connection.Close()
        tbReading.Text = ""
        tbReading.Focus()

    End Sub

    Private Sub btnPrintRange_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintRange.Click

        createdocument()
        ' FileMode.Create truncates any earlier Print.txt, so the file holds only the current
        ' report.
        Dim fs As New System.IO.FileStream("Print.txt", System.IO.FileMode.Create, System.IO.FileAccess.Write)
        Dim sw As New System.IO.StreamWriter(fs)

        sw.Write(strDocument)
        sw.Close()

        Try
            file = New System.IO.StreamReader("Print.txt")
            Try
                pd = New System.Drawing.Printing.PrintDocument
                pd.DocumentName = System.DateTime.Now.Millisecond.ToString

                ' Handlers must be attached before Print, which raises BeginPrint, then PrintPage
                ' until HasMorePages is False, then EndPrint, all before it returns.
                AddHandler pd.BeginPrint, AddressOf beginprint
                AddHandler pd.PrintPage, AddressOf pageprint
                AddHandler pd.EndPrint, AddressOf endprint

                '...and finally do the print!
                pd.Print()

            Finally
                'clean up
                file.Close()
                If pd IsNot Nothing Then pd.Dispose()
                If pf IsNot Nothing Then pf.Dispose()
            End Try

        Catch ex As Exception
            MessageBox.Show(ex.Message)

        End Try
        Me.Focus()
    End Sub

    Private Sub pageprint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        Dim linesPerPage As Single = 0
        Dim count As Integer = 0
        Dim leftMargin As Single = e.MarginBounds.Left
        Dim topMargin As Single = e.MarginBounds.Top
        Dim line As String = String.Empty

        ' The count carries on across calls, and the page where it reaches 2 asks for landscape.
        pages = pages + 1
        If pages = 2 Then
            Try
                e.PageSettings.Landscape = True
            Catch ex As Exception
                e.PageSettings.Landscape = False
            End Try
        Else
            e.PageSettings.Landscape = False
        End If

        'calculate the number of lines per page
        linesPerPage = e.MarginBounds.Height / pf.GetHeight(e.Graphics)

        'iterate over the file, printing each line
        Dim yPos As Single = 0
        ' The integer count is compared with a fractional limit: a margin height of 900 and a font
        ' height of 16 give 56.25, so rows 0 through 56 are drawn, 57 lines.
        While count < linesPerPage
            line = file.ReadLine

            If line Is Nothing Then
                'null means no more lines
                Exit While
            End If

            'calculate the next line position based on 
            'the heigth of the font and the number of lines
            yPos = topMargin + (count * pf.GetHeight(e.Graphics))

            'draw the text
            e.Graphics.DrawString(line, pf, Brushes.Black, leftMargin, yPos, New StringFormat)

            count = count + 1
        End While

        'determine whether or not to print and additional 
        'pages -- this value should be true if you have more text 
        ' to print (i.e. the file is not used up)
        If file.Peek() <> -1 Then
            ' The page filled before the file ended, so another page is asked for.
            e.HasMorePages = True
        Else
            ' False ends the PrintPage calls so Print moves on to EndPrint.
            e.HasMorePages = False
        End If
    End Sub

    Private Sub endprint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs)
        pf.Dispose()
    End Sub

    Private Sub beginprint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs)
        ' BeginPrint fires before any PrintPage, so pageprint always finds a font to measure and
        ' draw with.
        pf = New System.Drawing.Font("Times New Roman", 10)
    End Sub

    Private Sub createdocument()
        ' The report is rebuilt from the title on each call, so earlier reports do not pile up.
        strDocument = "Blood Sugar Monitor Readings" & vbCrLf & vbCrLf

        Dim intCount As Double = 0
        Dim dblTotal As Double = 0
        Dim dblCurrent As Double = 0
        Dim startvalue As Boolean = True
        Dim dtStart As Date = mcBP.SelectionRange.Start
        ' Only the start of each calendar's selection is used, and the second calendar gives the
        ' last day of the range.
        Dim dtEnd As Date = mcBPE.SelectionRange.Start
        Dim dtDay As Date = dtStart

        Dim BPCS As New OleDb.OleDbConnection(strCS)
        BPCS.Open()
        ' One query runs for each day, from the start day until the day equals the end day; an end
        ' day before the start day gives no days.
        While startvalue AndAlso dtDay <= dtEnd
            Dim strSelect As String = "SELECT Value FROM blood WHERE Date = ?"
            Dim myCommand As New OleDb.OleDbCommand(strSelect, BPCS)
            myCommand.Parameters.AddWithValue("?", CStr(dtDay))
            Dim dr As OleDb.OleDbDataReader
            dr = myCommand.ExecuteReader()
            While dr.Read()
                intCount = intCount + 1
                ' The text column is converted to Double on assignment, which depends on the
                ' IsNumeric check made at insert.
                dblCurrent = dr.GetString(0)
                dblTotal = dblTotal + dblCurrent
                ' A day with several readings gets one line per reading.
                strDocument = (strDocument & dtDay & " ****   " & dblCurrent & vbCrLf)
            End While
            dr.Close()

            If dtDay = dtEnd Then
                startvalue = False
            Else
                dtDay = dtDay.AddDays(1)
            End If


        End While
        BPCS.Close()
        ' The average line follows the per-day lines; readings of 100 and 140 give 120.
        strDocument = strDocument & vbCrLf & "Average Between ----   " & dtStart & " and " & dtEnd & " is ****    "
        ' No readings is reported as text, so the division never runs with a zero count.
        If intCount = 0 Then
            strDocument = strDocument & "No Readings"
        Else
            strDocument = strDocument & dblTotal / intCount
        End If
    End Sub

    Private Sub btnAverage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAverage.Click

        Dim intCount As Double = 0
        Dim dblTotal As Double = 0
        Dim dblCurrent As Double = 0
        Dim startvalue As Boolean = True
        Dim dtStart As Date = mcBP.SelectionRange.Start
        Dim dtEnd As Date = mcBPE.SelectionRange.Start
        Dim dtDay As Date = dtStart

        Dim BPCS As New OleDb.OleDbConnection(strCS)
        BPCS.Open()

        ' This is the same day walk as the report: a start on the 1st and an end on the 3rd give
        ' three queries.
        While startvalue AndAlso dtDay <= dtEnd
            Dim strSelect As String = "SELECT Value FROM blood WHERE Date = ?"
            Dim myCommand As New OleDb.OleDbCommand(strSelect, BPCS)
            myCommand.Parameters.AddWithValue("?", CStr(dtDay))
            Dim dr As OleDb.OleDbDataReader

            dr = myCommand.ExecuteReader()
            While dr.Read()
                intCount = intCount + 1
                dblCurrent = dr.GetString(0)
                dblTotal = dblTotal + dblCurrent
            End While
            dr.Close()
            If dtDay = dtEnd Then
                startvalue = False
            Else
                dtDay = dtDay.AddDays(1)
            End If
        End While
        BPCS.Close()

        If intCount = 0 Then
            tbAverage.Text = "No Readings"
        Else
            ' The Double quotient becomes text on assignment, so 240 over 2 readings shows 120.
            tbAverage.Text = dblTotal / intCount
        End If
    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        ' Show opens the form modelessly, so this form stays usable beside it.
        HP.Show()
        HP.Focus()

    End Sub


    Private Sub btnShareware_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShareware.Click

        Shareware.Show()
        Shareware.Focus()

    End Sub

    ''' <summary>
    ''' End stops the whole application at once, without the normal form closing sequence.
    ''' </summary>
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        End
    End Sub
End Class
