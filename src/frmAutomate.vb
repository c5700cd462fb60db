' Moves one month of school-wise figures between two workbooks, each opened in its own Excel
' instance: the workbook picked in txtOff, whose Sheet1 gets a fixed three-row header and holds
' one row per school, and the workbook picked in txtOn, whose Yr_Data sheet lists schools from row
' 10. btnGo_Click does the whole job in one pass: after a licence check, two path checks and
' consent to kill any running Excel process, it matches each Yr_Data row to a Sheet1 row by the
' code in Yr_Data column 112, searched in Sheet1 column C. For each match it writes enrolment and
' opening balances from Yr_Data into Sheet1, copies the monthly Sheet1 figures back into Yr_Data,
' splits the cook-cum-helper expenditure over the named cook slots, and leaves a remark in Sheet1
' column AU. Both workbooks are saved, and a macro in the Yr_Data workbook runs only if no school
' was skipped and no check was overridden. btnBrowse_Click fills the two path boxes that
' btnGo_Click needs.
Imports Microsoft.Office.Interop

Partial Public Class frmAutomate
    Inherits Form

    ''' <summary>
    ''' Runs the full transfer. Diff, State, District, Block, HonsUnit and frmPFMS are read here but
    ''' set outside this class. Control leaves by one of three routes. The early Exit Sub checks
    ''' return before Excel is started. The ProcessProper label saves and closes both workbooks. Any
    ''' exception goes to the Catch block. Only the Try route reaches the Finally block, which
    ''' resets the form, and then the two Quit calls.
    ''' </summary>
    Private Sub btnGo_Click(sender As Object, e As EventArgs) Handles btnGo.Click
        ' A Diff of zero stops the run before any file is touched. The user is sent to frmPFMS,
        ' and this form is hidden rather than closed.
        If Diff = 0 Then
            MsgBox("You don't have the licence to perform this task." + vbCrLf + "Please Purchase a licence first by clicking on the 'Activate Now' Button", MsgBoxStyle.Information, "PM-POSHAN MIS Pro")
            frmPFMS.Show()
            Me.Hide()
            Exit Sub
        End If

        ' In VB a string compared with Nothing is equal when it is empty, so a blank box counts as
        ' missing here. The matching browse button turns yellow and takes focus, so the user knows
        ' which file to pick. txtOff is checked first, so when both boxes are blank only btnOff is
        ' highlighted.
        If txtOff.Text = Nothing Then
            btnOff.BackColor = Color.Yellow
            btnOff.Focus()
            Exit Sub
        End If

        If txtOn.Text = Nothing Then
            btnOn.BackColor = Color.Yellow
            btnOn.Focus()
            Exit Sub
        End If

        ' The three buttons stay disabled while the run is under way. They are enabled again in
        ' the Finally block, or in the branch below where the user refuses to close Excel.
        btnGo.Enabled = False
        btnOn.Enabled = False
        btnOff.Enabled = False
        Label1.Visible = True
        Label1.Text = "Initializing the process...." & vbCrLf & "Please wait...."

        Dim ps As System.Diagnostics.Process()
        Dim Remark As String
        Dim lasttime As DateTime

        ' Each running Excel process gets its own Yes/No prompt. A Yes kills that process; if the
        ' kill throws, the error is shown and the loop goes on to the next process. A No at any
        ' prompt resets the form and returns, and any process already killed stays killed.
        ps = System.Diagnostics.Process.GetProcessesByName("Excel")
        For Each P As Process In ps
            If MsgBox("You must close the currently running " & P.ProcessName & " Application. " + vbCrLf + vbCrLf + "Are sure to close the Excel App?", MsgBoxStyle.YesNo, "Message") = MsgBoxResult.Yes Then
                Try
                    P.Kill()
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                End Try
            Else
                btnGo.Enabled = True
                txtOff.Text = Nothing
                txtOn.Text = Nothing
                ProgressBar1.Value = 0
                Label1.Text = ""
                btnOn.Enabled = True
                btnOff.Enabled = True
                btnOff.Focus()

                Exit Sub
            End If
        Next

        ' This start time is subtracted from the time of day at the end to report how long the run
        ' took.
        lasttime = TimeOfDay
        ' Two separate instances are created, one per workbook. xlap holds the Yr_Data workbook,
        ' and it is the instance whose macro is run at the end. Both are quit after the Try block.
        Dim xlap As Microsoft.Office.Interop.Excel.Application = New Microsoft.Office.Interop.Excel.Application
        Dim xlapPfms As Microsoft.Office.Interop.Excel.Application = New Microsoft.Office.Interop.Excel.Application
        If xlap Is Nothing Then
            MsgBox("EXCEL is not Installed Properly")
            Exit Sub
        End If
        If (xlapPfms Is Nothing) Then
            MsgBox("EXCEl is not Installed  Properly")
            Exit Sub
        End If

        Try
            ' Workbooks.Open and Worksheets(name) raise an exception when the file or a named
            ' sheet is missing. The outer Catch shows that exception, so Yr_Data, x and Sheet1
            ' must all exist for the run to start.
            Dim ExWB As Microsoft.Office.Interop.Excel.Workbook = xlap.Workbooks.Open(txtOn.Text.Trim)
            Dim ExWS As Microsoft.Office.Interop.Excel.Worksheet = ExWB.Worksheets("Yr_Data")
            Dim ExWsEdu As Microsoft.Office.Interop.Excel.Worksheet = ExWB.Worksheets("x")

            Dim ExWBPFMS As Microsoft.Office.Interop.Excel.Workbook = xlapPfms.Workbooks.Open(txtOff.Text.Trim)
            Dim ExWSPFMS As Microsoft.Office.Interop.Excel.Worksheet = ExWBPFMS.Worksheets("Sheet1")

            ' Rows 1 to 3 of Sheet1 are rewritten as the header on every run. Every
            ' Cells(SchoolRow, n) call below relies on this column order: D is 4, E is 5, AU
            ' is 47 and BI is 61.
            With ExWSPFMS
                ' Each group of header cells is given its text and then merged, so the label sits
                ' in the top-left cell of the merged block.
                .Range("A1:A3").MergeCells = True
                .Range("A1").Value = "S.No."

                .Range("B1:B3").MergeCells = True
                .Range("B1").Value = "School Name"

                .Range("C1:C3").MergeCells = True
                .Range("C1").Value = "Dise Code"

                ' The run reads back D and E for every school: D is compared with the financial
                ' year taken from Yr_Data column 12, and E with the month in Yr_Data column 13.
                .Range("D1").Value = "Financial Year (ex-2021-2022)"
                .Range("D1:D3").MergeCells = True

                .Range("E1").Value = "Month (Jan,Feb,Mar,..)"
                .Range("E1:E3").MergeCells = True

                'Meals Availed details
                .Range("F1").Value = "Meals Availed Status"
                .Range("F1:L1").MergeCells = True

                'Total No. of Days served in month (sub heading)
                .Range("G2").Value = "Actual No of Days MDM served"
                .Range("G2:I2").MergeCells = True
                .Range("J2").Value = "Total Meals Served During the Month"
                .Range("J2:L2").MergeCells = True

                .Range("F3").Value = "No. of School days During Month"
                .Range("G3").Value = "Actual No of Days MDM served (Bal Vatika)"
                .Range("H3").Value = "Actual No of Days MDM served (Primary)"
                .Range("I3").Value = "Actual No of Days MDM served (U.Primary)"
                .Range("J3").Value = "Total Meals Served During the Month (Bal Vatika)"
                .Range("K3").Value = "Total Meals Served During the Month (Primary)"
                .Range("L3").Value = "Total Meals Served During the Month (U.Primary)"
                'End of Meals availed details

                'Cooking Cost (M-R)
                .Range("M1").Value = "Cooking Cost (in Rs.)"
                ' M to R hold cooking cost as Received/Expenditure pairs per level. The branches
                ' below read these as columns 13 to 18: M and N for Bal Vatika, O and P for
                ' Primary, Q and R for Upper Primary.
                .Range("M1:R1").MergeCells = True
                .Range("M2").Value = "Bal Vatika"
                .Range("M2:N2").MergeCells = True
                .Range("M3").Value = "Received during the Month" 'Bal vatika 
                .Range("N3").Value = "Expenditure During the Month" 'Bal vatika

                .Range("O2").Value = "Primary"
                .Range("O2:P2").MergeCells = True
                .Range("O3").Value = "Received during the Month" 'Primary
                .Range("P3").Value = "Expenditure During the Month" 'Primary

                .Range("Q2").Value = "Upper Primary"
                .Range("Q2:R2").MergeCells = True
                .Range("Q3").Value = "Received during the Month" 'Upper Primary
                .Range("R3").Value = "Expenditure During the Month" 'Upper Primary

                .Range("S1").Value = "Whether Cooking Cost mathches with Bank Account?(Yes/No)"
                .Range("S1:S3").MergeCells = True

                'Cooks Helper Fund Details (T - U)
                .Range("T1").Value = "Cook Cum Helpers Fund Details (In Rs.)"
                ' T and U (columns 20 and 21) and V and W (columns 22 and 23) are copied for every
                ' category into Yr_Data columns 41, 42, 45 and 46. Yr_Data column 42 then drives
                ' the cook-slot split further down.
                .Range("T1:U2").MergeCells = True
                .Range("T3").Value = "Received during the Month"
                .Range("U3").Value = "Expenditure During the Month"

                'MME Fund Details (v-w)
                .Range("V1").Value = "MME  Fund Details (In Rs.)"
                .Range("V1:W2").MergeCells = True
                .Range("V3").Value = "Received during the Month"
                .Range("W3").Value = "Expenditure During the Month"

                'Food grains - Wheat (X-AC)
                .Range("X1").Value = "Details of food grain - Wheat (In KGs)"
                ' The wheat pairs X to AC (columns 24 to 29) and the rice pairs AD to AI (columns
                ' 30 to 35) follow the same order: Bal Vatika, Primary, Upper Primary.
                .Range("X1:AC1").MergeCells = True
                .Range("X2").Value = "Bal Vatika"
                .Range("X2:Y2").MergeCells = True
                .Range("X3").Value = "Received during the Month" 'Wheet
                .Range("Y3").Value = "Expenditure During the Month" 'Wheet

                .Range("Z2").Value = "Primary"
                .Range("Z2:AA2").MergeCells = True
                .Range("Z3").Value = "Received during the Month" 'Primary
                .Range("AA3").Value = "Expenditure During the Month" 'Primary

                .Range("AB2").Value = "Upper Primary"
                .Range("AB2:AC2").MergeCells = True
                .Range("AB3").Value = "Received during the Month" 'Upper Primary
                .Range("AC3").Value = "Expenditure During the Month" 'Upper Primary

                'Foodgrain - Rice (AD-AI)
                .Range("AD1").Value = "Details of Foodgrain - Rice (In KGs)"
                .Range("AD1:AI1").MergeCells = True
                .Range("AD2").Value = "Bal Vatika"
                .Range("AD2:AE2").MergeCells = True
                .Range("AD3").Value = "Received during the Month" 'Rice
                .Range("AE3").Value = "Expenditure During the Month" 'Rice

                .Range("AF2").Value = "Primary"
                .Range("AF2:AG2").MergeCells = True
                .Range("AF3").Value = "Received during the Month" 'Primary
                .Range("AG3").Value = "Expenditure During the Month" 'Primary

                .Range("AH2").Value = "Upper Primary"
                .Range("AH2:AI2").MergeCells = True
                .Range("AH3").Value = "Received during the Month" 'Upper Primary
                .Range("AI3").Value = "Expenditure During the Month" 'Upper Primary

                ' AJ (column 36) takes a Yes/No answer. AK to AN (columns 37 to 40) are copied
                ' into Yr_Data only when AJ reads Yes.
                .Range("AJ1").Value = "School Inspection? (Yes/No)"
                .Range("AJ1:AJ3").MergeCells = True

                .Range("AK1").Value = "School Inspection By Member of Task Force - Count"
                .Range("AK1:AK3").MergeCells = True

                .Range("AL1").Value = "School Inspection By District Officials - Count"
                .Range("AL1:AL3").MergeCells = True

                .Range("AM1").Value = "School Inspection By Block/Taluka Level Official - Count"
                .Range("AM1:AM3").MergeCells = True

                .Range("AN1").Value = "School Inspection By SMC Members - Count"
                .Range("AN1:AN3").MergeCells = True

                .Range("AO1").Value = "Untoward Incidents (If Any) - Count"
                .Range("AO1:AO3").MergeCells = True

                .Range("AP1").Value = "No. of cook-cum-helpers trained"
                .Range("AP1:AP3").MergeCells = True

                ' AQ to AT (columns 43 to 46) are the health counts. Each is checked against the
                ' school's total enrolment before it is copied into Yr_Data columns 114 to 117.
                .Range("AQ1").Value = "Children Health Status (No. of children)"
                .Range("AQ1:AT1").MergeCells = True
                .Range("AQ2").Value = "Received 4 IFA tablets (Boys)"
                .Range("AQ2:AQ3").MergeCells = True
                .Range("AR2").Value = "Received 4 IFA tablets (Girls)"
                .Range("AR2:AR3").MergeCells = True
                .Range("AS2").Value = "Screened by Mobile Health (RBSK) team"
                .Range("AS2:AS3").MergeCells = True
                .Range("AT2").Value = "Referred by mobile health (RBSK) team"
                .Range("AT2:AT3").MergeCells = True

                ' AU to BI (columns 47 to 61) are the columns this method writes into Sheet1.
                ' Column 47 gets the remark, 48 and 49 come from Yr_Data columns 40 and 44, and 50
                ' to 61 hold enrolment and opening balances in three blocks of four: Bal Vatika,
                ' Primary and Upper Primary.
                .Range("AU1").Value = "Need not to fill data in the below mention fields, Data will be update autometically from trgmdm Offline Excel sheet."
                .Range("AU1:BI1").MergeCells = True

                .Range("AU2").Value = "Remark"
                .Range("AU2:AU3").MergeCells = True

                .Range("AV2").Value = "Opening Balance of Cook Cum Helpers"
                .Range("AV2:AV3").MergeCells = True

                .Range("AW2").Value = "Opening Balance of MME"
                .Range("AW2:AW3").MergeCells = True

                .Range("AX2").Value = "Bal Vatika"
                .Range("AX2:BA2").MergeCells = True

                .Range("AX3").Value = "Enrolment"
                .Range("AY3").Value = "Opening Balance of Cooking Cost"
                .Range("AZ3").Value = "Opening Balance of Wheet (in Kg)"
                .Range("BA3").Value = "Opening Balance of Rice (in Kg)"

                .Range("BB2").Value = "Primary"
                .Range("BB2:BE2").MergeCells = True
                .Range("BB3").Value = "Enrolment"
                .Range("BC3").Value = "Opening Balance of Cooking Cost"
                .Range("BD3").Value = "Opening Balance of Wheet (in Kg)"
                .Range("BE3").Value = "Opening Balance of Rice (in Kg)"

                .Range("BF2").Value = "Upper Primary"
                .Range("BF2:BI2").MergeCells = True
                .Range("BF3").Value = "Enrolment"
                .Range("BG3").Value = "Opening Balance of Cooking Cost"
                .Range("BH3").Value = "Opening Balance of Wheet (in Kg)"
                .Range("BI3").Value = "Opening Balance of Rice (in Kg)"

                ' Column C has its width set twice to the same value. D through BI share one width
                ' of 11.
                .Range("A:A").ColumnWidth = 4
                .Range("B:B").ColumnWidth = 38
                .Range("C:C").ColumnWidth = 12
                .Range("C:C").ColumnWidth = 12

                .Range("D:BI").ColumnWidth = 11

                ' All formatting is limited to the three header rows A1:BI3. The school rows below
                ' keep whatever format Sheet1 already had.
                .Range("A1:BI3").HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter
                .Range("A1:BI3").VerticalAlignment = Excel.XlVAlign.xlVAlignCenter
                .Range("A1:BI3").WrapText = True
                .Range("A1:BI3").Font.Bold = True

                .Range("A1:BI3").Font.Size = 9

                .Range("A1:BI3").Font.Name = "CALIBRI"
                .Range("A1:BI3").Borders.LineStyle = Excel.XlLineStyle.xlContinuous
            End With

            '-----------------------------------Local Variable---------------------------------------------------
            Dim K, UnitAmt As Integer
            ' K and UnitAmt are used only in the cook-slot split. Remark builds the text written
            ' to Sheet1 column AU for the school being processed.
            K = 0
            UnitAmt = 0
            Remark = ""
            ' AllCellsUpdated starts True. It turns False whenever the user answers Yes to carry
            ' on past a missing school, a year mismatch or a failed health-count check. A False
            ' value at the end blocks the macro.
            Dim AllCellsUpdated As Boolean = True
            ' Protectpass is the password passed to Unprotect and Protect, both for Yr_Data and
            ' for the x sheet.
            Dim Protectpass As String
            Protectpass = "Path1234"
            ' sum is the school's total enrolment, taken from Yr_Data columns 9, 10 and 11.
            ' IFATotal holds boys plus girls for the IFA message. Both are recomputed for each
            ' school.
            Dim sum, IFATotal As Integer
            sum = 0
            IFATotal = 0
            Dim SchoolName As String

            '----------------------------------------------------------------------------------
            If frmPFMS.lblUserId.Text > 0 Then
                If State <> ExWS.Cells(10, 2).value Then
                    MsgBox("State Not Matched")
                    GoTo ProcessProper
                End If

                If District <> ExWS.Cells(10, 3).value Then
                    MsgBox("District Not Matched")
                    GoTo ProcessProper
                End If

                If Block <> ExWS.Cells(10, 4).value Then
                    MsgBox("Either Block or Municipality is  Not Matched")
                    GoTo ProcessProper
                End If
            End If

            ' The last used row is found by moving up from the bottom of column B. Data starts at
            ' row 10, so the school count is wsLastRow - 9: a last row of 45 gives 36 schools and
            ' a progress bar maximum of 36.
            Dim wsLastRow As Long = ExWS.Range("B" & ExWS.Rows.Count).End(Excel.XlDirection.xlUp).Row
            Dim PfmsLstRow As Long = ExWSPFMS.Range("B" & ExWSPFMS.Rows.Count).End(Excel.XlDirection.xlUp).Row

            ProgressBar1.Maximum = CInt(wsLastRow - 9)

            ' A last row above 10 means Yr_Data has no school rows. After the message the run
            ' still goes through ProcessProper, which saves and closes both workbooks.
            If wsLastRow < 10 Then
                MsgBox("No Data found in Trg Excel file")
            Else
                Dim row As Integer
                ' A row of Yr_Data is deleted in the month-mismatch branch. Stepping row back by
                ' one there makes the loop's increment land on the same row number again, which
                ' now holds the next school.
                For row = 10 To wsLastRow
                    Remark = ""
                    '----------------------- Start Validation -------------------
                    If ExWS.Cells(row, 1).value < 1 Then
                        Exit For
                    Else
                        'Find the School in the OFFLINE ATTENDANCE Sheet of PFMS
                        Dim dise, SchoolRow As Long
                        ' The Dise code is trimmed and converted to a number before the search, so
                        ' a code stored as text with spaces still matches a numeric cell in
                        ' Sheet1. Text that is not a number throws, and the outer Catch ends the
                        ' run.
                        dise = Int(Trim(ExWS.Cells(row, 112).value))
                        Dim rng As Excel.Range = Nothing
                        Dim DiseColumn As Excel.Range = ExWSPFMS.Range("C:C")
                        ' The search is over values in column C, whole cell only, moving forward
                        ' by rows. It returns the first matching cell or Nothing. When a code
                        ' appears twice in Sheet1, only the first row found gets this school's
                        ' data.
                        rng = DiseColumn.Find(What:=dise, LookIn:=Excel.XlFindLookIn.xlValues, LookAt:=Excel.XlLookAt.xlWhole, SearchOrder:=
                                    Excel.XlSearchOrder.xlByRows, SearchDirection:=Excel.XlSearchDirection.xlNext)

                        'school not found
                        If IsNothing(rng) Then
                            ' For an unknown Dise code, Yes skips this school and blocks the
                            ' macro. No stops the whole run at ProcessProper.
                            Dim ResStr As String
                            ResStr = MsgBox("School Not found." & vbCrLf & ExWS.Cells(row, 6).value & vbCrLf & ExWS.Cells(row, 112).value & vbCrLf & "Would you like to continue ?", MsgBoxStyle.Information + MsgBoxStyle.YesNo)
                            If ResStr = vbYes Then
                                AllCellsUpdated = False
                                GoTo ProcessNext
                            Else
                                GoTo ProcessProper
                            End If
                        End If

                        If Not IsNumeric(rng.Row) Then
                            Dim ResStr As String
                            ResStr = MsgBox("Please provide valid Dise code. Dise code must be in numeric" & vbCrLf & "Would you like to continue?", MsgBoxStyle.Information + MsgBoxStyle.YesNo)
                            If ResStr = vbYes Then
                                AllCellsUpdated = False
                                GoTo ProcessNext
                            Else
                                GoTo ProcessProper
                            End If
                        End If

                        ' Every Sheet1 read and write for this school goes through its row.
                        SchoolRow = rng.Row
                        ' SchoolName is used only in the message boxes and in the name clean-up
                        ' below.
                        SchoolName = ExWS.Cells(row, 6).value

                        'Check the "Financial Year" and "Month" of xls file and pfms portal
                        If ExWSPFMS.Cells(SchoolRow, 4).value <> Mid(ExWS.Cells(row, 12).value, 4, 9) Then
                            ' Characters 4 to 12 of Yr_Data column 12 must equal Sheet1 column
                            ' D: a cell whose 4th to 12th characters are 2021-2022 matches D =
                            ' 2021-2022. Either answer overwrites D with the Yr_Data year. Yes
                            ' skips this school's figures and blocks the macro; No
                            ' also writes the remark and stops the run.
                            Dim ResStr As String
                            ResStr = MsgBox("School= " & SchoolName & vbCrLf & "Financial Year Does not matched." & vbCrLf & "Would you like to continue?", MsgBoxStyle.Information + MsgBoxStyle.YesNo)
                            If ResStr = vbYes Then
                                AllCellsUpdated = False
                                Remark = "Financial Year Does not matched."
                                ExWSPFMS.Cells(SchoolRow, 4).value = Mid(ExWS.Cells(row, 12).value, 4, 9)
                                GoTo ProcessNext
                            Else
                                ExWSPFMS.Cells(SchoolRow, 47).value = "Financial Year Does not matched." & vbCrLf & Mid(ExWS.Cells(row, 12).value, 4, 9)
                                ExWSPFMS.Cells(SchoolRow, 4).value = Mid(ExWS.Cells(row, 12).value, 4, 9)
                                GoTo ProcessProper
                            End If
                        ElseIf Microsoft.VisualBasic.Right(ExWS.Cells(row, 13).value, 3).ToLower <> Microsoft.VisualBasic.Left(ExWSPFMS.Cells(SchoolRow, 5).value, 3).ToLower Then
                            ' On a month mismatch the whole Yr_Data row is deleted and the remark
                            ' goes to Sheet1 AU. AllCellsUpdated is not changed, so the macro can
                            ' still run without that school.
                            Remark = "Month does not matched" & vbCrLf & Microsoft.VisualBasic.Right(ExWS.Cells(row, 13).value, 3)
                            ExWS.Unprotect(Protectpass)
                            ExWS.Range("a" & row).EntireRow.Delete()
                            ExWS.Protect(Protectpass)
                            row -= 1
                            wsLastRow -= 1
                            ExWSPFMS.Cells(SchoolRow, 47).value = Remark
                        Else
                            ' The serial in column A is renumbered as row - 9, so row 10 becomes
                            ' 1. After a deletion the schools that move up get new serials and the
                            ' numbering stays continuous. The right single quote is removed from
                            ' the school name in the same write.
                            ExWS.Unprotect(Protectpass)
                            ExWS.Cells(row, 6).value = SchoolName.Replace("’", "")
                            ExWS.Cells(row, 1).value = row - 9
                            ExWS.Protect(Protectpass)
                            ' The label's count is the progress bar value, that is, the number of
                            ' rows already finished in this loop.
                            Label1.Text = ProgressBar1.Value & " No. of School Completed" & vbCrLf & "Data Entry Completing for '" & ExWS.Cells(row, 6).value & "'"

                            '----------------------------Verifying the Primary Category Data ----------------------------------------------------
                            If ExWS.Cells(row, 8).Value = "1|Pri" Then
                                ' Yr_Data 9, 27, 48 and 60 fill the Bal Vatika block AX to BA
                                ' (columns 50 to 53). Yr_Data 10, 31, 52 and 64 fill the Primary
                                ' block BB to BE (columns 54 to 57). The Upper Primary block is
                                ' left alone in this category.
                                ExWSPFMS.Cells(SchoolRow, 50).value = ExWS.Cells(row, 9).value
                                ExWSPFMS.Cells(SchoolRow, 51).value = ExWS.Cells(row, 27).value
                                ExWSPFMS.Cells(SchoolRow, 52).value = ExWS.Cells(row, 48).value
                                ExWSPFMS.Cells(SchoolRow, 53).value = ExWS.Cells(row, 60).value
                                ExWSPFMS.Cells(SchoolRow, 54).value = ExWS.Cells(row, 10).value
                                ExWSPFMS.Cells(SchoolRow, 55).value = ExWS.Cells(row, 31).value
                                ExWSPFMS.Cells(SchoolRow, 56).value = ExWS.Cells(row, 52).value
                                ExWSPFMS.Cells(SchoolRow, 57).value = ExWS.Cells(row, 64).value

                                ' Yr_Data column 15 gets back the Bal Vatika enrolment just
                                ' written to column 50, which is the value of its own column 9.
                                ExWS.Cells(row, 15).value = ExWSPFMS.Cells(SchoolRow, 50).value
                                ' A Bal Vatika meals count in J of zero, or an empty cell, zeroes
                                ' Yr_Data 16 to 18 and skips the Bal Vatika checks. Otherwise each
                                ' check that fails shows a message, leaves its Yr_Data cell
                                ' unwritten and adds text to Remark.
                                If ExWSPFMS.Cells(SchoolRow, 10).value = 0 Then
                                    ExWS.Cells(row, 16).value = 0
                                    ExWS.Cells(row, 17).value = 0
                                    ExWS.Cells(row, 18).value = 0
                                Else
                                    If ExWSPFMS.Cells(SchoolRow, 6).value > 31 Then
                                        MsgBox("School= " & SchoolName & vbCrLf & "No. of School days During Month can not be greater than 31", MsgBoxStyle.Critical)
                                        Remark = Remark + "School days is greater than 31,"
                                    Else
                                        ExWS.Cells(row, 16).value = ExWSPFMS.Cells(SchoolRow, 6).value
                                    End If

                                    If ExWSPFMS.Cells(SchoolRow, 6).value > -1 Then
                                        If ExWSPFMS.Cells(SchoolRow, 7).value > ExWSPFMS.Cells(SchoolRow, 6).value Then
                                            MsgBox("School= " & SchoolName & vbCrLf & "Actual No of Days MDM served can not be greater than No. of School days During Month", MsgBoxStyle.Critical)
                                            Remark = Remark + " Actual No of Days MDM served is greater than No. of School days During Month,"
                                        Else
                                            ExWS.Cells(row, 17).value = ExWSPFMS.Cells(SchoolRow, 7).value
                                        End If
                                    Else
                                        MsgBox("School= " & SchoolName & vbCrLf & "Please enter ""No. of School days During Month"" first!", MsgBoxStyle.Critical)
                                    End If

                                    If ExWSPFMS.Cells(SchoolRow, 10).value > -1 Then
                                        ExWS.Cells(row, 18).value = ExWSPFMS.Cells(SchoolRow, 10).value
                                    Else
                                        MsgBox("School= " & SchoolName & vbCrLf & "Please enter ""Total Meals Served During the Month in Balvatika", MsgBoxStyle.Critical)
                                        Remark = Remark + " Please enter Total Meals Served During the Month in Balvatika,"
                                    End If
                                End If

                                ' The Primary checks that follow never touch Remark. A value
                                ' outside the allowed range just leaves Yr_Data 20 or 21 as it
                                ' was, with no message. Only a negative K (meals served) shows a
                                ' message.
                                ExWS.Cells(row, 19).value = ExWSPFMS.Cells(SchoolRow, 54).value

                                If ExWSPFMS.Cells(SchoolRow, 6).value > -1 Then
                                    If ExWSPFMS.Cells(SchoolRow, 6).value > 31 Then
                                    Else
                                        ExWS.Cells(row, 20).value = ExWSPFMS.Cells(SchoolRow, 6).value
                                    End If
                                End If

                                If ExWSPFMS.Cells(SchoolRow, 8).value > -1 Then
                                    If ExWSPFMS.Cells(SchoolRow, 8).value > ExWSPFMS.Cells(SchoolRow, 6).value Then
                                    Else
                                        ExWS.Cells(row, 21).value = ExWSPFMS.Cells(SchoolRow, 8).value
                                    End If
                                End If

                                If ExWSPFMS.Cells(SchoolRow, 11).value > -1 Then
                                    ExWS.Cells(row, 22).value = ExWSPFMS.Cells(SchoolRow, 11).value
                                Else
                                    MsgBox("School= " & SchoolName & vbCrLf & "Please enter ""Total Meals Served During the Month in Primary", MsgBoxStyle.Critical)
                                End If
                                'End of Meal Service

                                'Fetching from Cooking Cost From OFFLINE ATTENDANCE Sheet to PFMS Sheet
                                ExWS.Cells(row, 28).value = ExWSPFMS.Cells(SchoolRow, 13).value
                                ' These copies, together with the one just above, take Sheet1 M
                                ' and N (Bal Vatika cooking cost) to Yr_Data 28 and 29, and O and
                                ' P (Primary) to 32 and 33. Wheat X, Y and Z, AA go to 49, 50 and
                                ' 53, 54, and rice AD, AE and AF, AG go to 61, 62 and 65, 66.
                                ExWS.Cells(row, 29).value = ExWSPFMS.Cells(SchoolRow, 14).value

                                'Fetching from Wheet From OFFLINE ATTENDANCE Sheet to PFMS Sheet
                                ExWS.Cells(row, 32).value = ExWSPFMS.Cells(SchoolRow, 15).value
                                ExWS.Cells(row, 33).value = ExWSPFMS.Cells(SchoolRow, 16).value

                                ExWS.Cells(row, 49).value = ExWSPFMS.Cells(SchoolRow, 24).value
                                ExWS.Cells(row, 50).value = ExWSPFMS.Cells(SchoolRow, 25).value

                                ExWS.Cells(row, 53).value = ExWSPFMS.Cells(SchoolRow, 26).value
                                ExWS.Cells(row, 54).value = ExWSPFMS.Cells(SchoolRow, 27).value

                                ExWS.Cells(row, 61).value = ExWSPFMS.Cells(SchoolRow, 30).value
                                ExWS.Cells(row, 62).value = ExWSPFMS.Cells(SchoolRow, 31).value

                                ExWS.Cells(row, 65).value = ExWSPFMS.Cells(SchoolRow, 32).value
                                ExWS.Cells(row, 66).value = ExWSPFMS.Cells(SchoolRow, 33).value

                                ' Each problem appended above ends with a comma, so a remark can
                                ' read, for example, "School days is greater than 31, ok".
                                Remark = Remark + " ok"
                                ExWSPFMS.Cells(SchoolRow, 47).value = Remark

                            ElseIf ExWS.Cells(row, 8).Value = "2|UPri" Then
                                '----------------------------Verifying the Upper Primary Category Data ----------------------------------------------------
                                ExWSPFMS.Cells(SchoolRow, 58).value = ExWS.Cells(row, 11).value
                                ExWSPFMS.Cells(SchoolRow, 59).value = ExWS.Cells(row, 35).value
                                ExWSPFMS.Cells(SchoolRow, 60).value = ExWS.Cells(row, 56).value
                                ExWSPFMS.Cells(SchoolRow, 61).value = ExWS.Cells(row, 68).value

                                ExWS.Cells(row, 23).value = ExWSPFMS.Cells(SchoolRow, 58).value

                                ' A school-days value above 31 shows a message here but adds
                                ' nothing to Remark, so this branch's remark is always ", ok".
                                If ExWSPFMS.Cells(SchoolRow, 6).value > -1 Then
                                    If ExWSPFMS.Cells(SchoolRow, 6).value > 31 Then
                                        MsgBox("School= " & SchoolName & vbCrLf & "No. of School days During Month can not be greater than 31")
                                    Else
                                        ExWS.Cells(row, 24).value = ExWSPFMS.Cells(SchoolRow, 6).value
                                    End If
                                End If

                                If ExWSPFMS.Cells(SchoolRow, 9).value > -1 Then
                                    If ExWSPFMS.Cells(SchoolRow, 9).value > ExWSPFMS.Cells(SchoolRow, 6).value Then
                                        MsgBox("School= " & SchoolName & vbCrLf & "Actual No of Days MDM served can not be greater than No. of School days During Month in Upper Primary ", MsgBoxStyle.Critical)
                                    Else
                                        ExWS.Cells(row, 25).value = ExWSPFMS.Cells(SchoolRow, 9).value
                                    End If
                                End If

                                If ExWSPFMS.Cells(SchoolRow, 12).value < 0 Then
                                    MsgBox("School= " & SchoolName & vbCrLf & "Please enter ""Total Meals Served During the Month in Upper Primary", MsgBoxStyle.Critical)
                                Else
                                    ' For this category, Yr_Data 26 is the sum of Primary (K) and
                                    ' Upper Primary (L) meals. For example, 1200 + 900 gives 2100.
                                    ' CDbl turns an empty cell into 0.
                                    ExWS.Cells(row, 26).value = CDbl(ExWSPFMS.Cells(SchoolRow, 11).value) + CDbl(ExWSPFMS.Cells(SchoolRow, 12).value)
                                End If

                                ' Each Yr_Data pair gets the Primary figure plus the Upper Primary
                                ' figure from Sheet1. Cooking cost O+Q and P+R go to 36 and 37.
                                ' Wheat Z+AB and AA+AC go to 57 and 58. Rice AF+AH and AG+AI go to
                                ' 69 and 70.
                                ExWS.Cells(row, 36).value = CDbl(ExWSPFMS.Cells(SchoolRow, 15).value) + CDbl(ExWSPFMS.Cells(SchoolRow, 17).value)
                                ExWS.Cells(row, 37).value = CDbl(ExWSPFMS.Cells(SchoolRow, 16).value) + CDbl(ExWSPFMS.Cells(SchoolRow, 18).value)

                                ExWS.Cells(row, 57).value = CDbl(ExWSPFMS.Cells(SchoolRow, 26).value) + CDbl(ExWSPFMS.Cells(SchoolRow, 28).value)
                                ExWS.Cells(row, 58).value = CDbl(ExWSPFMS.Cells(SchoolRow, 27).value) + CDbl(ExWSPFMS.Cells(SchoolRow, 29).value)

                                ExWS.Cells(row, 69).value = CDbl(ExWSPFMS.Cells(SchoolRow, 32).value) + CDbl(ExWSPFMS.Cells(SchoolRow, 34).value)
                                ExWS.Cells(row, 70).value = CDbl(ExWSPFMS.Cells(SchoolRow, 33).value) + CDbl(ExWSPFMS.Cells(SchoolRow, 35).value)

                                Remark = Remark + ", ok"
                                ExWSPFMS.Cells(SchoolRow, 47).value = Remark

                            ElseIf ExWS.Cells(row, 8).Value = "50|Pri with UPri" Then
                                '----------------------------Verifying both Primary and Upper Primary Category---------------------------------------
                                ExWSPFMS.Cells(SchoolRow, 50).value = ExWS.Cells(row, 9).value
                                ExWSPFMS.Cells(SchoolRow, 51).value = ExWS.Cells(row, 27).value
                                ExWSPFMS.Cells(SchoolRow, 52).value = ExWS.Cells(row, 48).value
                                ExWSPFMS.Cells(SchoolRow, 53).value = ExWS.Cells(row, 60).value

                                ExWSPFMS.Cells(SchoolRow, 54).value = ExWS.Cells(row, 10).value
                                ExWSPFMS.Cells(SchoolRow, 55).value = ExWS.Cells(row, 31).value
                                ExWSPFMS.Cells(SchoolRow, 56).value = ExWS.Cells(row, 52).value
                                ExWSPFMS.Cells(SchoolRow, 57).value = ExWS.Cells(row, 64).value

                                ExWSPFMS.Cells(SchoolRow, 58).value = ExWS.Cells(row, 11).value
                                ExWSPFMS.Cells(SchoolRow, 59).value = ExWS.Cells(row, 35).value
                                ExWSPFMS.Cells(SchoolRow, 60).value = ExWS.Cells(row, 56).value
                                ExWSPFMS.Cells(SchoolRow, 61).value = ExWS.Cells(row, 68).value

                                ExWS.Cells(row, 15).value = ExWSPFMS.Cells(SchoolRow, 50).value
                                ' Here the Bal Vatika cells 16 to 18 are zeroed when the Primary
                                ' days served in H is below 1. The Pri branch instead tests the
                                ' Bal Vatika meals in J.
                                If ExWSPFMS.Cells(SchoolRow, 8).value < 1 Then
                                    ExWS.Cells(row, 16).value = 0
                                    ExWS.Cells(row, 17).value = 0
                                    ExWS.Cells(row, 18).value = 0
                                Else
                                    If ExWSPFMS.Cells(SchoolRow, 6).value > 31 Then
                                        MsgBox("School= " & SchoolName & vbCrLf & "No. of School days During Month can not be greater than 31", MsgBoxStyle.Critical)
                                        Remark = Remark + ", School days is greater than 31"
                                    Else
                                        ExWS.Cells(row, 16).value = ExWSPFMS.Cells(SchoolRow, 6).value
                                    End If

                                    If ExWSPFMS.Cells(SchoolRow, 6).value > -1 Then
                                        If ExWSPFMS.Cells(SchoolRow, 7).value > ExWSPFMS.Cells(SchoolRow, 6).value Then
                                            MsgBox("School= " & SchoolName & vbCrLf & "Actual No of Days MDM served can not be greater than No. of School days During Month", MsgBoxStyle.Critical)
                                            Remark = Remark + ", Actual No of Days MDM served is greater than No. of School days During Month"
                                        Else
                                            ExWS.Cells(row, 17).value = ExWSPFMS.Cells(SchoolRow, 7).value
                                        End If
                                    Else
                                        MsgBox("School= " & SchoolName & vbCrLf & "Please enter ""No. of School days During Month"" first!", MsgBoxStyle.Critical)
                                    End If
                                    If ExWSPFMS.Cells(SchoolRow, 10).value > -1 Then
                                        ExWS.Cells(row, 18).value = ExWSPFMS.Cells(SchoolRow, 10).value
                                    Else
                                        MsgBox("School= " & SchoolName & vbCrLf & "Please enter ""Total Meals Served During the Month in Balvatika", MsgBoxStyle.Critical)
                                        Remark = Remark + ", Please enter Total Meals Served During the Month in Balvatika"
                                    End If
                                End If
                                'End of Meal Service

                                ExWS.Cells(row, 19).value = ExWSPFMS.Cells(SchoolRow, 54).value

                                If ExWSPFMS.Cells(SchoolRow, 6).value > -1 Then
                                    If ExWSPFMS.Cells(SchoolRow, 6).value > 31 Then
                                    Else
                                        ExWS.Cells(row, 20).value = ExWSPFMS.Cells(SchoolRow, 6).value
                                    End If
                                End If

                                If ExWSPFMS.Cells(SchoolRow, 8).value > -1 Then
                                    If ExWSPFMS.Cells(SchoolRow, 8).value > ExWSPFMS.Cells(SchoolRow, 6).value Then
                                    Else
                                        ExWS.Cells(row, 21).value = ExWSPFMS.Cells(SchoolRow, 8).value
                                    End If
                                End If

                                If ExWSPFMS.Cells(SchoolRow, 11).value > -1 Then
                                    ExWS.Cells(row, 22).value = ExWSPFMS.Cells(SchoolRow, 11).value
                                Else
                                    MsgBox("School= " & SchoolName & vbCrLf & "Please enter ""Total Meals Served During the Month in Primary", MsgBoxStyle.Critical)
                                End If

                                ExWS.Cells(row, 23).value = ExWSPFMS.Cells(SchoolRow, 58).value

                                If ExWSPFMS.Cells(SchoolRow, 6).value > -1 Then
                                    If ExWSPFMS.Cells(SchoolRow, 6).value > 31 Then
                                    Else
                                        ExWS.Cells(row, 24).value = ExWSPFMS.Cells(SchoolRow, 6).value
                                    End If
                                End If

                                If ExWSPFMS.Cells(SchoolRow, 9).value > -1 Then
                                    If ExWSPFMS.Cells(SchoolRow, 9).value > ExWSPFMS.Cells(SchoolRow, 6).value Then
                                    Else
                                        ExWS.Cells(row, 25).value = ExWSPFMS.Cells(SchoolRow, 9).value
                                    End If
                                End If

                                ' In this category Yr_Data 26 takes the Upper Primary meals in L
                                ' alone, and column 22 keeps the Primary meals in K.
                                If ExWSPFMS.Cells(SchoolRow, 12).value > -1 Then
                                    ExWS.Cells(row, 26).value = CDbl(ExWSPFMS.Cells(SchoolRow, 12).value)
                                Else
                                End If
                                'End of Meal Service

                                'Fetching from Cooking Cost From OFFLINE ATTENDANCE Sheet to PFMS Sheet
                                ExWS.Cells(row, 28).value = ExWSPFMS.Cells(SchoolRow, 13).value
                                ExWS.Cells(row, 29).value = ExWSPFMS.Cells(SchoolRow, 14).value

                                'Fetching from Wheet From OFFLINE ATTENDANCE Sheet to PFMS Sheet
                                ExWS.Cells(row, 32).value = ExWSPFMS.Cells(SchoolRow, 15).value
                                ExWS.Cells(row, 33).value = ExWSPFMS.Cells(SchoolRow, 16).value

                                ExWS.Cells(row, 36).value = ExWSPFMS.Cells(SchoolRow, 17).value
                                ExWS.Cells(row, 37).value = ExWSPFMS.Cells(SchoolRow, 18).value

                                ExWS.Cells(row, 49).value = ExWSPFMS.Cells(SchoolRow, 24).value
                                ExWS.Cells(row, 50).value = ExWSPFMS.Cells(SchoolRow, 25).value

                                ExWS.Cells(row, 53).value = ExWSPFMS.Cells(SchoolRow, 26).value
                                ExWS.Cells(row, 54).value = ExWSPFMS.Cells(SchoolRow, 27).value

                                ExWS.Cells(row, 57).value = ExWSPFMS.Cells(SchoolRow, 28).value
                                ExWS.Cells(row, 58).value = ExWSPFMS.Cells(SchoolRow, 29).value

                                ExWS.Cells(row, 61).value = ExWSPFMS.Cells(SchoolRow, 30).value
                                ExWS.Cells(row, 62).value = ExWSPFMS.Cells(SchoolRow, 31).value

                                ExWS.Cells(row, 65).value = ExWSPFMS.Cells(SchoolRow, 32).value
                                ExWS.Cells(row, 66).value = ExWSPFMS.Cells(SchoolRow, 33).value

                                ExWS.Cells(row, 69).value = ExWSPFMS.Cells(SchoolRow, 34).value
                                ExWS.Cells(row, 70).value = ExWSPFMS.Cells(SchoolRow, 35).value

                                ' Remark is set to ok rather than appended to, so any problem text
                                ' added earlier in this branch is not what ends up in Sheet1 AU.
                                Remark = "ok"
                                ExWSPFMS.Cells(SchoolRow, 47).value = Remark
                            Else
                                ' Any other category ends processing for this school only.
                                ' AllCellsUpdated is left as it is, so the macro can still run.
                                MsgBox("Error Code : 102 (other Categoty)" & vbCrLf & "Please contact to the Administrator")
                                Remark = "Other Category"
                                ExWSPFMS.Cells(SchoolRow, 47).value = Remark
                                GoTo ProcessNext
                            End If

                            ' Every recognised category reaches this point. S (the bank match
                            ' answer) and the T to W fund pairs go to Yr_Data 39, 41, 42, 45 and
                            ' 46.
                            ExWS.Cells(row, 39).value = ExWSPFMS.Cells(SchoolRow, 19).value
                            ExWS.Cells(row, 41).value = ExWSPFMS.Cells(SchoolRow, 20).value
                            ExWS.Cells(row, 42).value = ExWSPFMS.Cells(SchoolRow, 21).value
                            ExWS.Cells(row, 45).value = ExWSPFMS.Cells(SchoolRow, 22).value
                            ExWS.Cells(row, 46).value = ExWSPFMS.Cells(SchoolRow, 23).value

                            ' Only Yes in three casings is accepted as yes. Any other value,
                            ' including a blank cell, writes No and clears the four inspection
                            ' counts.
                            If (ExWSPFMS.Cells(SchoolRow, 36).Value = "Yes" Or ExWSPFMS.Cells(SchoolRow, 36).value = "YES" Or ExWSPFMS.Cells(SchoolRow, 36).value = "yes") Then
                                ExWS.Cells(row, 72).value = "Yes" ' code is added to accept yes or no-for School Inspection
                                ExWS.Cells(row, 73).value = ExWSPFMS.Cells(SchoolRow, 37).value
                                ExWS.Cells(row, 74).value = ExWSPFMS.Cells(SchoolRow, 38).value
                                ExWS.Cells(row, 75).value = ExWSPFMS.Cells(SchoolRow, 39).value
                                ExWS.Cells(row, 76).value = ExWSPFMS.Cells(SchoolRow, 40).value
                            ElseIf (ExWSPFMS.Cells(SchoolRow, 36).Value = "No" Or ExWSPFMS.Cells(SchoolRow, 36).value = "no" Or ExWSPFMS.Cells(SchoolRow, 36).value = "NO") Then
                                ExWS.Cells(row, 72).value = "No"
                                ExWS.Cells(row, 73).value = ""
                                ExWS.Cells(row, 74).value = ""
                                ExWS.Cells(row, 75).value = ""
                                ExWS.Cells(row, 76).value = ""
                            Else
                                ExWS.Cells(row, 72).value = "No"
                                ExWS.Cells(row, 73).value = ""
                                ExWS.Cells(row, 74).value = ""
                                ExWS.Cells(row, 75).value = ""
                                ExWS.Cells(row, 76).value = ""
                            End If

                            ' The untoward-incidents count in AO is copied when it is -1 or more.
                            ' Lower values leave Yr_Data 77 as it was.
                            If ExWSPFMS.Cells(SchoolRow, 41).value < -1 Then
                            Else
                                ExWS.Cells(row, 77).value = ExWSPFMS.Cells(SchoolRow, 41).value
                            End If

                            If ExWSPFMS.Cells(SchoolRow, 42).value < -1 Then
                                ' Both branches copy the trained-cooks count in AP into Yr_Data
                                ' 113, whatever its value.
                                ExWS.Cells(row, 113).value = ExWSPFMS.Cells(SchoolRow, 42).value
                            Else
                                ExWS.Cells(row, 113).value = ExWSPFMS.Cells(SchoolRow, 42).value
                            End If

                            ' For example, enrolments of 40, 120 and 85 in Yr_Data 9, 10 and 11
                            ' give sum = 245. Sheet1 AQ to AT are checked against this figure.
                            sum = Int(ExWS.Cells(row, 9).value) + Int(ExWS.Cells(row, 10).value) + Int(ExWS.Cells(row, 11).value)

                            ' Values below -1 in AQ or AR are reset to 0 in Sheet1. A value of
                            ' exactly -1 passes this step but fails the >= 0 test below, which
                            ' then zeroes both cells.
                            If ExWSPFMS.Cells(SchoolRow, 43).value < -1 Then
                                ExWSPFMS.Cells(SchoolRow, 43).value = 0
                            End If
                            If ExWSPFMS.Cells(SchoolRow, 44).value < -1 Then
                                ExWSPFMS.Cells(SchoolRow, 44).value = 0
                            End If

                            If ExWSPFMS.Cells(SchoolRow, 43).value >= 0 And ExWSPFMS.Cells(SchoolRow, 44).value >= 0 Then
                                IFATotal = Int(ExWSPFMS.Cells(SchoolRow, 43).value) + Int(ExWSPFMS.Cells(SchoolRow, 44).value)
                            Else
                                ExWSPFMS.Cells(SchoolRow, 43).value = 0
                                ExWSPFMS.Cells(SchoolRow, 44).value = 0
                            End If

                            'Verify the male female child data for IFA tablets
                            If ExWSPFMS.Cells(SchoolRow, 43).value + ExWSPFMS.Cells(SchoolRow, 44).value > sum Then
                                Dim ResStr As String
                                ResStr = MsgBox("School= " & SchoolName & vbCrLf & "Enrolment= " & sum & vbCrLf & "Total IFA Tablet (Boys+Girls)= " & IFATotal & vbCrLf & "Sum of Children [Boys and Girls] received 4 IFA tablet shuold not be greater than School Enrolment. Kindly Enter correct no. of Boys or Girls Children. " & vbCrLf & "Would you like to continue?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical)
                                If ResStr = vbYes Then
                                    AllCellsUpdated = False
                                Else
                                    GoTo ProcessProper
                                End If
                            Else
                                ExWS.Cells(row, 114).value = ExWSPFMS.Cells(SchoolRow, 43).value
                                ExWS.Cells(row, 115).value = ExWSPFMS.Cells(SchoolRow, 44).value
                            End If

                            ' The screened count in AS and the referred count in AT follow the
                            ' same rule as the IFA counts. Either one above enrolment asks to
                            ' continue, and a Yes leaves Yr_Data 116 or 117 unwritten and blocks
                            ' the macro.
                            If ExWSPFMS.Cells(SchoolRow, 45).value > sum Then
                                Dim ResStr As String
                                ResStr = MsgBox("School= " & SchoolName & vbCrLf & "No. of children screened by mobile health (RBSK) team can not be greater than School Enrolment. Kindly Enter correct no. of Children. " & vbCrLf & "Would you like to continue?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical)
                                If ResStr = vbYes Then
                                    AllCellsUpdated = False
                                Else
                                    GoTo ProcessProper
                                End If
                            Else
                                ExWS.Cells(row, 116).value = ExWSPFMS.Cells(SchoolRow, 45).value
                            End If

                            If ExWSPFMS.Cells(SchoolRow, 46).value > sum Then
                                Dim ResStr As String
                                ResStr = MsgBox("School= " & SchoolName & vbCrLf & "No. of children referred by mobile health (RBSK) team can not be greater than School Enrolment. Kindly Enter correct no. of Children. " & vbCrLf & "Would you like to continue?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical)
                                If ResStr = vbYes Then
                                    AllCellsUpdated = False
                                Else
                                    GoTo ProcessProper
                                End If
                            Else
                                ExWS.Cells(row, 117).value = ExWSPFMS.Cells(SchoolRow, 46).value
                            End If

                            ' K ends as the number of the last cook slot that has text, not a
                            ' count of filled slots: names in slots 1 and 3 only give K = 3, and
                            ' no names give K = 0.
                            ' The ten name slots sit three columns apart (78, 81 … 105). Each
                            ' amount goes two columns to the right of its name (80, 83 … 107).
                            K = 0
                            If Len(ExWS.Cells(row, 78).value) > 0 Then
                                K = 1
                            End If
                            If Len(ExWS.Cells(row, 81).value) > 0 Then
                                K = 2
                            End If

                            If Len(ExWS.Cells(row, 84).value) > 0 Then
                                K = 3
                            End If

                            If Len(ExWS.Cells(row, 87).value) > 0 Then
                                K = 4
                            End If

                            If Len(ExWS.Cells(row, 90).value) > 0 Then
                                K = 5
                            End If

                            If Len(ExWS.Cells(row, 93).value) > 0 Then
                                K = 6
                            End If

                            If Len(ExWS.Cells(row, 96).value) > 0 Then
                                K = 7
                            End If

                            If Len(ExWS.Cells(row, 99).value) > 0 Then
                                K = 8
                            End If

                            If Len(ExWS.Cells(row, 102).value) > 0 Then
                                K = 9
                            End If

                            If Len(ExWS.Cells(row, 105).value) > 0 Then
                                K = 10
                            End If

                            ' Units is the number of whole HonsUnit amounts in the absolute value
                            ' of Yr_Data 42, the cook-cum-helper expenditure copied from Sheet1 U.
                            ' For example, with a unit of 1000, 3500 gives Units = 3. The three
                            ' branches below compare Units with K to decide what each cook slot
                            ' gets.
                            UnitAmt = HonsUnit
                            Dim AbsVal As Object = Math.Abs(Int(ExWS.Cells(row, 42).value))
                            Dim Units As Object = Int(AbsVal / UnitAmt)
                            ' When K equals Units, each of the K slots gets one unit. For example,
                            ' 3 cooks and 3500 give 1000 in each of slots 80, 83 and 86, and the
                            ' 500 left over is not placed. With no cook names and an expenditure
                            ' under one unit, nothing is written.
                            If K = Units Then
                                For T As Integer = 1 To K
                                    If T = 1 Then
                                        ExWS.Cells(row, 80).value = UnitAmt
                                    End If
                                    If T = 2 Then
                                        ExWS.Cells(row, 83).value = UnitAmt
                                    End If
                                    If T = 3 Then
                                        ExWS.Cells(row, 86).value = UnitAmt
                                    End If
                                    If T = 4 Then
                                        ExWS.Cells(row, 89).value = UnitAmt
                                    End If
                                    If T = 5 Then
                                        ExWS.Cells(row, 92).value = UnitAmt
                                    End If
                                    If T = 6 Then
                                        ExWS.Cells(row, 95).value = UnitAmt
                                    End If
                                    If T = 7 Then
                                        ExWS.Cells(row, 98).value = UnitAmt
                                    End If

                                    If T = 8 Then
                                        ExWS.Cells(row, 101).value = UnitAmt
                                    End If

                                    If T = 9 Then
                                        ExWS.Cells(row, 104).value = UnitAmt
                                    End If

                                    If T = 10 Then
                                        ExWS.Cells(row, 107).value = UnitAmt
                                    End If

                                Next
                            ElseIf K > Units Then
                                For T As Integer = 1 To K
                                    If T = 1 Then
                                        If Units >= T Then
                                            ExWS.Cells(row, 80).value = UnitAmt
                                        Else
                                            ExWS.Cells(row, 80).value = 0
                                        End If
                                    End If

                                    If T = 2 Then
                                        If Units >= T Then
                                            ExWS.Cells(row, 83).value = UnitAmt
                                        Else
                                            ExWS.Cells(row, 83).value = 0
                                        End If
                                    End If

                                    If T = 3 Then
                                        If Units >= T Then
                                            ExWS.Cells(row, 86).value = UnitAmt
                                        Else
                                            ExWS.Cells(row, 86).value = 0
                                        End If
                                    End If

                                    If T = 4 Then
                                        If Units >= T Then
                                            ExWS.Cells(row, 89).value = UnitAmt
                                        Else
                                            ExWS.Cells(row, 89).value = 0
                                        End If
                                    End If

                                    If T = 5 Then
                                        If Units >= T Then
                                            ExWS.Cells(row, 92).value = UnitAmt
                                        Else
                                            ExWS.Cells(row, 92).value = 0
                                        End If
                                    End If

                                    If T = 6 Then
                                        If Units >= T Then
                                            ExWS.Cells(row, 95).value = UnitAmt
                                        Else
                                            ExWS.Cells(row, 95).value = 0
                                        End If
                                    End If

                                    If T = 7 Then
                                        If Units >= T Then
                                            ExWS.Cells(row, 98).value = UnitAmt
                                        Else
                                            ExWS.Cells(row, 98).value = 0
                                        End If
                                    End If

                                    If T = 8 Then
                                        If Units >= T Then
                                            ExWS.Cells(row, 101).value = UnitAmt
                                        Else
                                            ExWS.Cells(row, 101).value = 0
                                        End If
                                    End If

                                    If T = 9 Then
                                        If Units >= T Then
                                            ExWS.Cells(row, 104).value = UnitAmt
                                        Else
                                            ExWS.Cells(row, 104).value = 0
                                        End If
                                    End If

                                    If T = 10 Then
                                        If Units >= T Then
                                            ExWS.Cells(row, 107).value = UnitAmt
                                        Else
                                            ExWS.Cells(row, 107).value = 0
                                        End If
                                    End If

                                Next
                            ElseIf K < Units Then
                                'K number of flag
                                Dim L, M As Integer
                                ' L is the number of units left over after giving each cook one.
                                L = Units - K

                                M = 0
                                ' When the extra units outnumber the cooks, every slot gets
                                ' Int(Units / K) units and the first slot also takes the rest. For
                                ' example, K = 2 and 7500 give Units = 7, L = 5 and 3000 per slot,
                                ' so M = 6000 and slot 80 ends at 4500. The slots then total the
                                ' full 7500.
                                If L > K Then
                                    Dim Y As Object
                                    Y = Int(Units / K)
                                    Y = Y * UnitAmt
                                    For I As Integer = 1 To K
                                        If (I = 1) Then
                                            ExWS.Cells(row, 80).value = Y
                                        End If

                                        If (I = 2) Then
                                            ExWS.Cells(row, 83).value = Y
                                        End If

                                        If (I = 3) Then
                                            ExWS.Cells(row, 86).value = Y
                                        End If

                                        If (I = 4) Then
                                            ExWS.Cells(row, 89).value = Y
                                        End If

                                        If (I = 5) Then
                                            ExWS.Cells(row, 92).value = Y
                                        End If

                                        If (I = 6) Then
                                            ExWS.Cells(row, 95).value = Y
                                        End If

                                        If (I = 7) Then
                                            ExWS.Cells(row, 98).value = Y
                                        End If

                                        If (I = 8) Then
                                            ExWS.Cells(row, 101).value = Y
                                        End If

                                        If (I = 9) Then
                                            ExWS.Cells(row, 104).value = Y
                                        End If

                                        If (I = 10) Then
                                            ExWS.Cells(row, 107).value = Y
                                        End If

                                        M = M + Y
                                    Next

                                    M = AbsVal - M
                                    Dim f_cook_a As Object
                                    f_cook_a = ExWS.Cells(row, 80)
                                    f_cook_a.value = f_cook_a.value + M
                                Else
                                    'L number of entries 
                                    'K number of flag
                                    Dim Remain As Object
                                    ' Otherwise the first L slots get two units each, the others
                                    ' get one, and slot 80 also takes the amount below one unit.
                                    ' For example, K = 3 and 4700 give Units = 4, L = 1 and Remain
                                    ' = 700, so the slots get 2700, 1000 and 1000, a total of
                                    ' 4700.
                                    Remain = AbsVal - Units * UnitAmt
                                    For I As Integer = 1 To L
                                        If (I = 1) Then
                                            ExWS.Cells(row, 80).value = 2 * UnitAmt + Remain
                                        End If

                                        If (I = 2) Then
                                            ExWS.Cells(row, 83).value = 2 * UnitAmt
                                        End If

                                        If (I = 3) Then
                                            ExWS.Cells(row, 86).value = 2 * UnitAmt
                                        End If

                                        If (I = 4) Then
                                            ExWS.Cells(row, 89).value = 2 * UnitAmt
                                        End If

                                        If (I = 5) Then
                                            ExWS.Cells(row, 92).value = 2 * UnitAmt
                                        End If

                                        If (I = 6) Then
                                            ExWS.Cells(row, 95).value = 2 * UnitAmt
                                        End If

                                        If (I = 7) Then
                                            ExWS.Cells(row, 98).value = 2 * UnitAmt
                                        End If

                                        If (I = 8) Then
                                            ExWS.Cells(row, 101).value = 2 * UnitAmt
                                        End If

                                        If (I = 9) Then
                                            ExWS.Cells(row, 104).value = 2 * UnitAmt
                                        End If

                                        If (I = 10) Then
                                            ExWS.Cells(row, 107).value = 2 * UnitAmt
                                        End If

                                    Next

                                    ' This loop starts at L + 1, so it fills only the slots the
                                    ' two-unit loop did not reach. It never overwrites slot 80's
                                    ' remainder.
                                    For T As Integer = L + 1 To K
                                        If T = 1 Then
                                            ExWS.Cells(row, 80).value = UnitAmt
                                        End If

                                        If T = 2 Then
                                            ExWS.Cells(row, 83).value = UnitAmt
                                        End If

                                        If T = 3 Then
                                            ExWS.Cells(row, 86).value = UnitAmt
                                        End If

                                        If T = 4 Then
                                            ExWS.Cells(row, 89).value = UnitAmt
                                        End If

                                        If T = 5 Then
                                            ExWS.Cells(row, 92).value = UnitAmt
                                        End If

                                        If T = 6 Then
                                            ExWS.Cells(row, 95).value = UnitAmt
                                        End If

                                        If T = 7 Then
                                            ExWS.Cells(row, 98).value = UnitAmt
                                        End If

                                        If T = 8 Then
                                            ExWS.Cells(row, 101).value = UnitAmt
                                        End If

                                        If T = 9 Then
                                            ExWS.Cells(row, 104).value = UnitAmt
                                        End If

                                        If T = 10 Then
                                            ExWS.Cells(row, 107).value = UnitAmt
                                        End If
                                    Next
                                End If
                            End If

                            ' Yr_Data 40 and 44 go to Sheet1 AV and AW, the opening balances for
                            ' cook-cum-helpers and MME. This happens for every school that reaches
                            ' the end of the matched-month branch.
                            ExWSPFMS.Cells(SchoolRow, 48).value = ExWS.Cells(row, 40).value
                            ExWSPFMS.Cells(SchoolRow, 49).value = ExWS.Cells(row, 44).value
                        End If
                    End If
' Schools skipped by a Yes answer and the Other Category case jump here, so the progress bar moves
' on once per loop pass in every case.
ProcessNext:
                    ProgressBar1.Value = ProgressBar1.Value + 1

                Next

                'Update the total no. of record entred in XLS file 
                ExWsEdu.Unprotect(Protectpass)
                ' When the loop runs to the end, row finishes one past wsLastRow, so a last row of
                ' 45 leaves row at 46 and writes 36. After an Exit For, row is the stopping row,
                ' so stopping at row 30 writes 20.
                ExWsEdu.Range("o6").Value = row - 10
                ExWsEdu.Protect(Protectpass)

                ' Both workbooks are saved before the macro gate, so the transferred data is kept
                ' even when the macro is blocked.
                ExWBPFMS.Save()
                ExWB.Save()

                ' AllCellsUpdated is False after any school was skipped or a health check was
                ' overridden. The data is still saved but the macro is not run.
                If AllCellsUpdated = False Then
                    MsgBox("XML couldn't be created as few cells are not updated in the excel" & vbCrLf & "Some schools are not available. Please Check your excel file .")
                Else
                    Label1.Text = "Select a folder to save the XML file"
                    MsgBox("Select a folder to save the XML file", MsgBoxStyle.OkOnly)
                    Label1.Text = "Please wait while Generating XML file . . ."
                    ' The macro is looked up in the workbook open in xlap, so it has to be in the
                    ' Yr_Data workbook. Run returns only after the macro finishes, and only then
                    ' is the elapsed time shown.
                    xlap.Run("macroVerifyDataAndGenerateXML")
                    Label1.Text = "Please wait...."

                    Dim currtime As DateTime
                    currtime = TimeOfDay
                    Dim time_of As TimeSpan
                    ' For example, a start at 10:02:15 and an end at 10:05:40 give 3 minutes and
                    ' 25 seconds.
                    time_of = currtime - lasttime
                    Label1.Text = ""
                    MsgBox("Task Completed Sucessfully! " & vbCrLf & vbCrLf & time_of.Minutes & " Minutes and " & time_of.Seconds & " Seconds taken to complete the task.")

                End If

            End If
' Every route inside the Try block ends here: normal completion, no data rows, and each GoTo
' ProcessProper stop. Both workbooks are saved with everything written so far, so Sheet1 AU keeps
' the remark of the school that stopped the run.
ProcessProper:
            ProgressBar1.Value = 0
            Label1.Text = ""

            ExWBPFMS.Save()
            ExWB.Save()
            ExWBPFMS.Close()
            ExWB.Close()

        Catch ex As Exception
            ' An exception skips the saves and closes in ProcessProper. The Quit calls below still
            ' run for both instances.
            MsgBox("Exception found" & vbCrLf & ex.ToString & vbCrLf & ex.Message)
        Finally
            ' The Finally block clears both path boxes, so every new run needs both files picked
            ' again.
            Me.btnGo.Enabled = True
            txtOff.Text = Nothing
            txtOn.Text = Nothing
            ProgressBar1.Value = 0
            Label1.Text = ""
            Me.btnGo.Enabled = True
            Me.btnOn.Enabled = True
            Me.btnOff.Enabled = True
            GC.Collect()

        End Try
        ' Both Excel instances are quit here after any route through the Try block, and the
        ' references are then dropped. The Exit Sub paths taken before the Try block do not reach
        ' these calls.
        xlap.Quit()
        xlapPfms.Quit()
        xlap = Nothing
        xlapPfms = Nothing
        Me.btnOff.Focus()
    End Sub

    ' Each browse button lets the user pick an Excel file and puts its path into the box beside it.
    Private Sub btnBrowse_Click(sender As Object, e As EventArgs) Handles btnOff.Click, btnOn.Click
        ' The filter offers the .xlsx, .xlsm and .xls formats. Cancelling the dialog leaves the
        ' matching box unchanged.
        Dim dlg As New OpenFileDialog With {.Filter = "Excel Files|*.xlsx;*.xlsm;*.xls"}
        If dlg.ShowDialog() = DialogResult.OK Then
            If sender Is btnOff Then txtOff.Text = dlg.FileName Else txtOn.Text = dlg.FileName
        End If
    End Sub
End Class
