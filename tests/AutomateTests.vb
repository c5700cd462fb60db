Imports PM_POSHAN_MIS_PRO

Public Class AutomateTests
    Inherits AppTest
    Private Shared ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "pmposhan-automate")
    Private Shared ReadOnly Offline As String = Path.Combine(Folder, "offline.xlsx")
    Private Shared ReadOnly Upload As String = Path.Combine(Folder, "upload.xlsx")

    ' Begins behind the licence check, with what sign-in sets, and opens the page as Home does.
    Public Sub New()
        ' xUnit makes a new instance for each test, so the folder is emptied before every test and
        ' files from an earlier test cannot carry over.
        If Directory.Exists(Folder) Then Directory.Delete(Folder, True)
        Directory.CreateDirectory(Folder)
        ' Diff holds the licence days as text; the test that sets "0" to see the refusal puts "5"
        ' back before it runs Go again.
        Diff = "5"
        LiveUserId = 1
        State = "StateA"
        District = "DistrictA"
        Block = "BlockA"
        HonsUnit = 1000
        F.frmHome.Show()
        F.frmPFMS.lblUserId.Text = CStr(LiveUserId)
        F.frmHome.btnAutomateProcess.PerformClick()
    End Sub

    ' The upload workbook (Yr_Data from row 10, protected, and x) and the offline sheet (Sheet1 from row 4),
    ' one school a row; Sheet1 lists the schools from the given index on. Both hold the empty fill as other
    ' programs write it: a patternFill without a patternType.
    Private Shared Sub MakeBooks(schools As (Dise As Integer, Category As String, Cooks As Integer, Honorarium As Integer)(), Optional firstInSheet1 As Integer = 0)
        ' In the upload workbook, school i gets Yr_Data row 10 + i, and column A starts at 5 so
        ' that the renumbering to 1, 2, 3 is visible.
        Using book As New XLWorkbook()
            Dim yr = book.AddWorksheet("Yr_Data")
            For i = 0 To schools.Length - 1
                Dim r = 10 + i
                ' The name uses a typographic apostrophe, unlike Sheet1's "School 1001", so a test
                ' can tell which sheet a name in Yr_Data came from; the tests expect Sheet1's
                ' spelling to replace it.
                Dim values As Object() = {i + 5, "StateA", "DistrictA", "BlockA", Nothing, "School’ " & schools(i).Dise, Nothing, schools(i).Category, 40, 60, 50, "FY 2021-2022", "JAN"}
                For c = 0 To values.Length - 1
                    If values(c) IsNot Nothing Then yr.Cell(r, c + 1).Value = XLCellValue.FromObject(values(c))
                Next
                ' Each seeded value is column * 10 + school index, so it names its own source:
                ' school 0 reads 400 in column 40, and school 2 reads 682 in column 68.
                For Each c In {27, 31, 35, 40, 44, 48, 52, 56, 60, 64, 68}
                    yr.Cell(r, c).Value = c * 10 + i
                Next
                ' Cook names go in columns 78, 81, 84 and on, three apart; the honorarium slots
                ' the tests read sit two columns to the right, at 80, 83, 86 and 89.
                For k = 0 To schools(i).Cooks - 1
                    yr.Cell(r, 78 + 3 * k).Value = "Cook " & k
                Next
                ' Column 112 holds the school number that Sheet1's column C carries; the removal
                ' test reads it to see which school stayed.
                yr.Cell(r, 112).Value = schools(i).Dise
            Next
            ' Both sheets are protected, so Go has to lift the protection before it writes; the
            ' tests check that Yr_Data is protected again afterward.
            yr.Protect("Path1234")
            book.AddWorksheet("x").Protect("Path1234")
            book.SaveAs(Upload)
        End Using
        Using book As New XLWorkbook()
            Dim sheet = book.AddWorksheet("Sheet1")
            ' A firstInSheet1 above 0 leaves the first schools out of Sheet1, which is how a
            ' school missing from the offline sheet is made.
            For i = firstInSheet1 To schools.Length - 1
                Dim r = 4 + i
                sheet.Cell(r, 2).Value = "School " & schools(i).Dise
                sheet.Cell(r, 3).Value = schools(i).Dise
                sheet.Cell(r, 4).Value = "2021-2022"
                sheet.Cell(r, 5).Value = "January"
                ' F to AT: days, meals, funds and stock as numbers (column number * 10 + school), J (Bal Vatika meals) 0.
                For c = 6 To 46
                    sheet.Cell(r, c).Value = c * 10 + i
                Next
                ' Fixed values overwrite the pattern where results are traced: 22 days in F, 20 in
                ' G to I, and 120 and 80 meals in K and L, so Upper Primary meals K + L come to
                ' 200.
                sheet.Cell(r, 6).Value = 22
                sheet.Cell(r, 7).Value = 20
                sheet.Cell(r, 8).Value = 20
                sheet.Cell(r, 9).Value = 20
                sheet.Cell(r, 10).Value = 0
                sheet.Cell(r, 11).Value = 120
                sheet.Cell(r, 12).Value = 80
                sheet.Cell(r, 21).Value = schools(i).Honorarium
                sheet.Cell(r, 36).Value = "Yes"
                sheet.Cell(r, 43).Value = 30
                sheet.Cell(r, 44).Value = 35
                sheet.Cell(r, 45).Value = 100
                sheet.Cell(r, 46).Value = 5
            Next
            book.SaveAs(Offline)
        End Using
        ' Any fill saved with patternType none loses that attribute here; the package is rewritten
        ' after ClosedXML has closed the file.
        For Each file In {Upload, Offline}
            Using doc = DocumentFormat.OpenXml.Packaging.SpreadsheetDocument.Open(file, True)
                For Each fill In doc.WorkbookPart.WorkbookStylesPart.Stylesheet.Descendants(Of DocumentFormat.OpenXml.Spreadsheet.PatternFill)()
                    If fill.PatternType?.InnerText = "none" Then fill.PatternType = Nothing
                Next
            End Using
        Next
    End Sub

    ' Picks both files and clicks Go, answering the messages in turn.
    Private Function Go(ParamArray answers As String()) As List(Of String)
        F.frmAutomate.txtOff.Text = Offline
        F.frmAutomate.txtOn.Text = Upload
        ' Every answer must be used, so Done fails the test if Go showed fewer windows than
        ' expected. An unexpected box is closed with its last button and still lands in Seen.
        Using d As New Dialogs(answers)
            F.frmAutomate.btnGo.PerformClick()
            Assert.True(d.Done)
            Return d.Seen
        End Using
    End Function

    <Fact>
    Public Sub BrowseButtonsPutThePickedFilesInTheirBoxes()
        MakeBooks({(1001, "1|Pri", 1, 1000)})
        ' Each path is typed into the next file dialog and opened: the first into the offline
        ' box's dialog, the second into the upload box's.
        Using d As New Dialogs(Offline, Upload)
            F.frmAutomate.btnOff.PerformClick()
            F.frmAutomate.btnOn.PerformClick()
        End Using
        Assert.Equal(Offline, F.frmAutomate.txtOff.Text)
        Assert.Equal(Upload, F.frmAutomate.txtOn.Text)
    End Sub

    <Fact>
    Public Sub GoIsRefusedWithoutLicenceOrAPath()
        MakeBooks({(1001, "1|Pri", 1, 1000)})
        ' Both files are snapshotted as bytes and compared after each refusal, which shows that a
        ' refused Go writes to neither workbook.
        Dim before = File.ReadAllBytes(Upload).Concat(File.ReadAllBytes(Offline)).ToArray()
        Diff = "0"
        Assert.Equal("PM-POSHAN MIS Pro: You don't have the licence to perform this task." & vbCrLf & "Please Purchase a licence first by clicking on the 'Activate Now' Button", Go("OK").Single())
        Assert.Equal(before, File.ReadAllBytes(Upload).Concat(File.ReadAllBytes(Offline)).ToArray())
        Assert.False(F.frmAutomate.Visible)
        Diff = "5"
        F.frmHome.btnAutomateProcess.PerformClick()
        F.frmAutomate.txtOff.Text = ""
        F.frmAutomate.btnGo.PerformClick()
        ' An empty path box gives no message; its browse button turns yellow instead, and each box
        ' is checked in turn.
        Assert.Equal(Color.Yellow, F.frmAutomate.btnOff.BackColor)
        F.frmAutomate.txtOff.Text = Offline
        F.frmAutomate.txtOn.Text = ""
        F.frmAutomate.btnGo.PerformClick()
        Assert.Equal(Color.Yellow, F.frmAutomate.btnOn.BackColor)
        Assert.Equal(before, File.ReadAllBytes(Upload).Concat(File.ReadAllBytes(Offline)).ToArray())
    End Sub

    <Fact>
    Public Sub GoFillsBothWorkbooksForEachCategory()
        MakeBooks({(1001, "1|Pri", 1, 1000), (1002, "2|UPri", 1, 1000), (1003, "50|Pri with UPri", 1, 1000)})
        Dim seen = Go("OK", "OK")
        Assert.Equal("PMPOSHANMISPRO: Select a folder to save the XML file", seen(0))
        Assert.StartsWith("PMPOSHANMISPRO: Task Completed Sucessfully!", seen(1))
        Assert.Equal("", F.frmAutomate.txtOff.Text)
        Using book As New XLWorkbook(Offline)
            Dim sheet = book.Worksheet("Sheet1")
            Assert.Equal("S.No.", sheet.Cell("A1").GetString())
            Assert.Equal("Opening Balance of Rice (in Kg)", sheet.Cell("BI3").GetString())
            Assert.Contains("AU1:BI1", sheet.MergedRanges.Select(Function(m) m.RangeAddress.ToStringRelative()))
            ' Column 47 of Sheet1 holds each row's status, and the expected text differs by row: "
            ' ok", ", ok" and plain "ok".
            Assert.Equal({" ok", ", ok", "ok"}, {4, 5, 6}.Select(Function(r) sheet.Cell(r, 47).GetString()))
            ' Opening balances come from Yr_Data 40 and 44; enrolment and stock from 9, 27, 10, 11 and 68.
            Assert.Equal({400.0, 440.0, 40.0, 270.0, 60.0}, {48, 49, 50, 51, 54}.Select(Function(c) sheet.Cell(4, c).GetDouble()))
            ' Row 6 is school 2: its enrolment of 50 comes from Yr_Data column 11, and its stock
            ' of 682 from column 68, which held 68 * 10 + 2.
            Assert.Equal({50.0, 682.0}, {58, 61}.Select(Function(c) sheet.Cell(6, c).GetDouble()))
        End Using
        Using book As New XLWorkbook(Upload)
            Dim yr = book.Worksheet("Yr_Data")
            Assert.Equal({1.0, 2.0, 3.0}, {10, 11, 12}.Select(Function(r) yr.Cell(r, 1).GetDouble()))
            Assert.Equal("School 1001", yr.Cell(10, 6).GetString())
            ' 1|Pri: J = 0 zeroes Bal Vatika; days F, Primary days H, meals K, cooking cost M and N.
            Assert.Equal({40.0, 0, 0, 0, 60.0, 22.0, 20.0, 120.0, 130.0, 140.0}, {15, 16, 17, 18, 19, 20, 21, 22, 28, 29}.Select(Function(c) yr.Cell(10, c).GetDouble()))
            ' 2|UPri: Upper Primary meals K + L, cooking cost O + Q and P + R.
            Assert.Equal({50.0, 22.0, 20.0, 200.0, 322.0, 342.0}, {23, 24, 25, 26, 36, 37}.Select(Function(c) yr.Cell(11, c).GetDouble()))
            ' 50|Pri with UPri: meals L alone, stock copied across.
            Assert.Equal({80.0, 172.0, 182.0}, {26, 36, 37}.Select(Function(c) yr.Cell(12, c).GetDouble()))
            ' Every category: funds, inspection, health and the honorarium in the first cook slot.
            Assert.Equal("Yes", yr.Cell(10, 72).GetString())
            ' Row 10's traced sources: 190 from Sheet1 column 19; 370, 410 and 420 from columns
            ' 37, 41 and 42; 30, 35, 100 and 5 from columns 43 to 46; and the first cook slot's
            ' 1000 from column 21.
            Assert.Equal({190.0, 1000.0, 370.0, 410.0, 420.0, 30.0, 35.0, 100.0, 5.0, 1000.0},
                         {39, 42, 73, 77, 113, 114, 115, 116, 117, 80}.Select(Function(c) yr.Cell(10, c).GetDouble()))
            Assert.True(yr.IsProtected)
            ' Cell O6 of sheet x is expected to hold the number of school rows that Yr_Data keeps:
            ' 3 here, and 1 once a row has been removed.
            Assert.Equal(3.0, book.Worksheet("x").Cell("O6").GetDouble())
        End Using
    End Sub

    <Fact>
    Public Sub HonorariumIsSplitOverTheCookSlots()
        ' With HonsUnit at 1000, the slots are read as text so that an untouched slot ("") and a
        ' written zero ("0") stay apart. Four cooks and 2000 give 1000, 1000 and two zeros, and
        ' 7500 over two cooks gives 4500 and 3000.
        MakeBooks({(1001, "1|Pri", 3, 3500), (1002, "1|Pri", 4, 2000), (1003, "1|Pri", 2, 7500), (1004, "1|Pri", 3, 5300), (1005, "1|Pri", 0, 1000)})
        Go("OK", "OK")
        Using book As New XLWorkbook(Upload)
            Dim yr = book.Worksheet("Yr_Data")
            Dim slots = Function(r As Integer) {80, 83, 86, 89}.Select(Function(c) yr.Cell(r, c).GetString())
            Assert.Equal({"1000", "1000", "1000", ""}, slots(10))
            Assert.Equal({"1000", "1000", "0", "0"}, slots(11))
            Assert.Equal({"4500", "3000", "", ""}, slots(12))
            Assert.Equal({"2300", "2000", "1000", ""}, slots(13))
            ' No cook names: the slots of the school above are not carried over.
            Assert.Equal({"1000", "", "", ""}, slots(14))
        End Using
    End Sub

    <Fact>
    Public Sub OtherStateStopsMissingSchoolOrOtherYearIsSkippedOtherMonthIsRemoved()
        MakeBooks({(1001, "1|Pri", 1, 1000)})
        ' A state other than the user's stops Go with a single message; Sheet1's header has
        ' already been written, but Yr_Data has not been filled.
        State = "StateB"
        Assert.Equal("PMPOSHANMISPRO: State Not Matched", Go("OK").Single())
        Using book As New XLWorkbook(Offline)
            Assert.Equal("S.No.", book.Worksheet("Sheet1").Cell("A1").GetString())
        End Using
        Using book As New XLWorkbook(Upload)
            Assert.True(book.Worksheet("Yr_Data").Cell(10, 15).IsEmpty())
        End Using

        State = "StateA"
        ' Sheet1 starts at school 1002, so 1001 is missing. Answering Yes goes on: 1001's row
        ' stays empty, 1002's row is still filled, and the XML step then reports a failure.
        MakeBooks({(1001, "1|Pri", 1, 1000), (1002, "1|Pri", 1, 1000)}, firstInSheet1:=1)
        Dim seen = Go("Yes", "OK")
        Assert.StartsWith("PMPOSHANMISPRO: School Not found." & vbCrLf & "School’ 1001" & vbCrLf & "1001", seen(0))
        Assert.StartsWith("PMPOSHANMISPRO: XML couldn't be created", seen(1))
        Using book As New XLWorkbook(Upload)
            Assert.True(book.Worksheet("Yr_Data").Cell(10, 15).IsEmpty())
            Assert.Equal(40.0, book.Worksheet("Yr_Data").Cell(11, 15).GetDouble())
        End Using

        MakeBooks({(1001, "1|Pri", 1, 1000), (1002, "1|Pri", 1, 1000)})
        Using book As New XLWorkbook(Offline)
            ' Only the first school's year is changed, so the year message names that school, and
            ' the run again ends with the XML failure.
            book.Worksheet("Sheet1").Cell(4, 4).Value = "2020-2021"
            book.Save()
        End Using
        seen = Go("Yes", "OK")
        Assert.StartsWith("PMPOSHANMISPRO: School= School’ 1001" & vbCrLf & "Financial Year Does not matched.", seen(0))
        Assert.StartsWith("PMPOSHANMISPRO: XML couldn't be created", seen(1))

        MakeBooks({(1001, "1|Pri", 1, 1000), (1002, "1|Pri", 1, 1000)})
        Using book As New XLWorkbook(Offline)
            ' A month other than Yr_Data's JAN writes the reason into that school's status column.
            ' It also deletes the school's Yr_Data row, so 1002 moves up to row 10 and the count
            ' becomes 1.
            book.Worksheet("Sheet1").Cell(4, 5).Value = "February"
            book.Save()
        End Using
        Go("OK", "OK")
        Using book As New XLWorkbook(Offline)
            Assert.Equal("Month does not matched" & vbLf & "JAN", book.Worksheet("Sheet1").Cell(4, 47).GetString())
        End Using
        Using book As New XLWorkbook(Upload)
            Dim yr = book.Worksheet("Yr_Data")
            Assert.Equal(1002.0, yr.Cell(10, 112).GetDouble())
            Assert.True(yr.Cell(11, 112).IsEmpty())
            Assert.Equal(1.0, book.Worksheet("x").Cell("O6").GetDouble())
        End Using
    End Sub
End Class
