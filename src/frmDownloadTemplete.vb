' Builds an Excel workbook with a three-row header for monthly data entry and saves it to the
' user's desktop through Office interop. The Load handler presets each combo box to its first
' item. The download handler needs each combo moved off "Select", then disables its button and
' calls one of two generators picked by the exact template text. Each generator starts its own
' Excel instance, writes captions, merges, widths and formatting into sheet1, and saves under the
' first free file name. It then closes the workbook, quits Excel and releases the Application, all
' synchronously on the UI thread.
Imports System.IO
Imports Microsoft.Office.Interop
Public Class frmDownloadTemplete

    ''' <summary>
    ''' Releases the COM wrapper through Marshal.ReleaseComObject and swallows any exception that
    ''' call throws. It then forces a garbage collection in every case, because the Finally runs on
    ''' both paths.
    ''' </summary>
    Private Sub ReleaseObject(ByVal Obj As Object)
        Try
            System.Runtime.InteropServices.Marshal.ReleaseComObject(Obj)
            Obj = Nothing
        Catch ex As Exception
            Obj = Nothing
        Finally
            ' Runs whether or not the release succeeded, so wrappers no longer referenced can be
            ' finalized and their COM references dropped.
            GC.Collect()
        End Try
    End Sub

    ''' <summary>
    ''' Any exception is shown in a message box; Close, Quit and the release sit in Finally, so they
    ''' run whether or not the earlier steps succeeded.
    ''' </summary>
    Sub Bulk_Monthly_Data_Entry_Templete_Blank()
        ' newApp and newWorkbook start as Nothing so the Finally can tell which objects were
        ' created before a failure and skip the others.
        Dim newApp As Microsoft.Office.Interop.Excel.Application = Nothing
        Dim NewWorksheet As Microsoft.Office.Interop.Excel.Worksheet
        Dim newWorkbook As Microsoft.Office.Interop.Excel.Workbook = Nothing
        Try
            Dim missing As Object
            newApp = New Microsoft.Office.Interop.Excel.Application
            ' VB names are case-insensitive, so the Missing arguments passed to SaveAs below refer
            ' to this local. That makes Excel use its defaults for those optional parameters.
            missing = System.Reflection.Missing.Value
            ' Workbooks.Add with no argument creates a new workbook with Excel's default sheets.
            newWorkbook = newApp.Workbooks.Add
            ' Worksheets lookup by name is case-insensitive, so "sheet1" matches a default sheet
            ' named Sheet1. If no sheet has that name the call throws and the Catch reports it.
            NewWorksheet = newWorkbook.Worksheets("sheet1")

            With NewWorksheet
                ' Rows 1 to 3 form the header. Single-level columns merge their row-1 cell down
                ' through row 3, while grouped columns put the group title across row 1,
                ' sub-groups in row 2 and leaf captions in row 3. Each caption is written to the
                ' top-left cell before its merge, since a merged range keeps only that cell's
                ' value.
                .Range("A1").Value = "S.No."
                .Range("A1:A3").MergeCells = True
                .Range("B1").Value = "School Name"
                .Range("B1:B3").MergeCells = True
                .Range("C1").Value = "Dise Code"
                .Range("C1:C3").MergeCells = True
                .Range("D1").Value = "Financial Year (ex-2021-2022)"
                .Range("D1:D3").MergeCells = True
                .Range("E1").Value = "Month (Jan,Feb,Mar,..)"
                .Range("E1:E3").MergeCells = True
                ' The group spans F to I, but only H2 and I2 get captions. F and G therefore show
                ' their row-3 labels directly under the group title, with an empty row 2 above
                ' them.
                .Range("F1").Value = "Meals Availed Status"
                .Range("F1:I1").MergeCells = True
                .Range("H2").Value = "Primary"
                .Range("I2").Value = "Upper Primary"
                .Range("F3").Value = "No. of School days During Month"
                .Range("G3").Value = "Actual No of Days MDM served"
                .Range("H3").Value = "Total Meals Served During the Month (Pry)"
                .Range("I3").Value = "Total Meals Served During the Month (Upry)"
                .Range("J1").Value = "Cooking Cost (in Rs.)"
                .Range("J1:M1").MergeCells = True
                .Range("J2").Value = "Primary"
                .Range("J2:K2").MergeCells = True
                .Range("J3").Value = "Received during the Month"
                .Range("K3").Value = "Expenditure During the Month"
                .Range("L2").Value = "Upper Primary"
                .Range("L2:M2").MergeCells = True
                .Range("L3").Value = "Received during the Month"
                .Range("M3").Value = "Expenditure During the Month"
                .Range("N1").Value = "Cook Cum Helpers Fund Details (In Rs.)"
                ' Merging two rows and two columns makes the fund title fill rows 1 and 2, so only
                ' row 3 carries per-column captions. P1:Q2 below follows the same pattern.
                .Range("N1:O2").MergeCells = True
                .Range("N3").Value = "Received during the Month"
                .Range("O3").Value = "Expenditure During the Month"
                .Range("P1").Value = "MME  Fund Details (In Rs.)"
                .Range("P1:Q2").MergeCells = True
                .Range("P3").Value = "Received during the Month"
                .Range("Q3").Value = "Expenditure During the Month"
                .Range("R1").Value = "Details of food grain - Wheat (In KGs)"
                .Range("R1:U1").MergeCells = True
                .Range("R2").Value = "Primary"
                .Range("R2:S2").MergeCells = True
                .Range("R3").Value = "Received during the Month"
                .Range("S3").Value = "Expenditure During the Month"
                .Range("T2").Value = "Upper Primary"
                .Range("T2:U2").MergeCells = True
                .Range("T3").Value = "Received during the Month"
                .Range("U3").Value = "Expenditure During the Month"
                .Range("V1").Value = "Details of Foodgrain - Rice (In KGs)"
                .Range("V1:Y1").MergeCells = True
                .Range("V2").Value = "Primary"
                .Range("V2:W2").MergeCells = True
                .Range("V3").Value = "Received during the Month"
                .Range("W3").Value = "Expenditure During the Month"
                .Range("X2").Value = "Upper Primary"
                .Range("X2:Y2").MergeCells = True
                .Range("X3").Value = "Received during the Month"
                .Range("Y3").Value = "Expenditure During the Month"
                .Range("Z1").Value = "School Inspection? (Yes/No)"
                .Range("Z1:Z3").MergeCells = True
                .Range("AA1").Value = "School Inspection By Member of Task Force - Count"
                .Range("AA1:AA3").MergeCells = True
                .Range("AB1").Value = "School Inspection By District Officials - Count"
                .Range("AB1:AB3").MergeCells = True
                .Range("AC1").Value = "School Inspection By Block/Taluka Level Official - Count"
                .Range("AC1:AC3").MergeCells = True
                .Range("AD1").Value = "School Inspection By SMC Members - Count"
                .Range("AD1:AD3").MergeCells = True
                .Range("AE1").Value = "Untoward Incidents (If Any) - Count"
                .Range("AE1:AE3").MergeCells = True
                .Range("AF1").Value = "No. of cook-cum-helpers trained"
                .Range("AF1:AF3").MergeCells = True
                .Range("AG1").Value = "Children Health Status (No. of children)"
                .Range("AG1:AJ1").MergeCells = True
                ' Each child-health caption is merged down from row 2 to row 3, so it sits
                ' directly under the row-1 title that spans AG to AJ.
                .Range("AG2").Value = "Received 4 IFA tablets (Boys)"
                .Range("AG2:AG3").MergeCells = True
                .Range("AH2").Value = "Received 4 IFA tablets (Girls)"
                .Range("AH2:AH3").MergeCells = True
                .Range("AI2").Value = "Screened by Mobile Health (RBSK) team"
                .Range("AI2:AI3").MergeCells = True
                .Range("AJ2").Value = "Referred by mobile health (RBSK) team"
                .Range("AJ2:AJ3").MergeCells = True
                .Range("AK1").Value = "Remark"
                .Range("AK1:AK3").MergeCells = True

                ' Widths are in character units. B gets the most room because it is the
                ' school-name column.
                .Range("A:A").ColumnWidth = 4
                .Range("B:B").ColumnWidth = 38
                .Range("C:C").ColumnWidth = 12
                .Range("C:C").ColumnWidth = 12
                ' D through AK is 34 columns (D is column 4, AK is column 37), and all of them
                ' share width 11.
                .Range("D:AK").ColumnWidth = 11

                ' Each formatting step covers the whole block A1:AK3 in one call. Setting
                ' Borders.LineStyle on the range draws its outer edges and inside lines, so every
                ' merged header box gets an outline.
                .Range("A1:AK3").HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter
                .Range("A1:AK3").VerticalAlignment = Excel.XlVAlign.xlVAlignCenter
                .Range("A1:AK3").WrapText = True
                .Range("A1:AK3").Font.Bold = True
                .Range("A1:AK3").Font.Size = 9
                .Range("A1:AK3").Font.Name = "CALIBRI"
                .Range("A1:AK3").Borders.LineStyle = Excel.XlLineStyle.xlContinuous

            End With

            Dim FILE_NAME As String
            ' The base file name is tried first, and numbered names are tried only when it already
            ' exists.
            FILE_NAME = Environment.GetFolderPath(Environment.SpecialFolder.Desktop) & "\Bulk_Monthly_Data_Entry_Templete.xlsx"


            ' When the base name is taken, the first free name of "(1)", "(2)" and so on is used.
            If IO.File.Exists(FILE_NAME) = True Then
                ' For example, if the base file and "(1)" both exist, i=1 is skipped and i=2 is
                ' free. The workbook is saved as "Bulk_Monthly_Data_Entry_Templete(2).xlsx", and
                ' Exit For stops the search.
                For i As Integer = 1 To Integer.MaxValue
                    If System.IO.File.Exists(Environment.GetFolderPath(Environment.SpecialFolder.Desktop) & "\Bulk_Monthly_Data_Entry_Templete(" & i & ").xlsx") = False Then
                        ' xlWorkbookDefault writes the .xlsx format that matches the extension.
                        ' The four positional Missing values fill Password, WriteResPassword,
                        ' ReadOnlyRecommended and CreateBackup, in that order, before AccessMode.
                        newWorkbook.SaveAs(Environment.GetFolderPath(Environment.SpecialFolder.Desktop) & "\Bulk_Monthly_Data_Entry_Templete(" & i & ").xlsx", _
                                  Microsoft.Office.Interop.Excel.XlFileFormat.xlWorkbookDefault, Missing, Missing, _
                                  Missing, Missing, Microsoft.Office.Interop.Excel.XlSaveAsAccessMode.xlNoChange)

                        ' The message rebuilds the same numbered path used by SaveAs, so it names
                        ' the file actually written.
                        MsgBox("The file has been saved at " & Environment.GetFolderPath(Environment.SpecialFolder.Desktop) & "\Bulk_Monthly_Data_Entry_Templete(" & i & ").xlsx")
                        Exit For
                    End If
                Next
            Else
                newWorkbook.SaveAs(FILE_NAME, _
                                 Microsoft.Office.Interop.Excel.XlFileFormat.xlWorkbookDefault, Missing, Missing, _
                                 Missing, Missing, Microsoft.Office.Interop.Excel.XlSaveAsAccessMode.xlNoChange)
                MsgBox("The file has been saved at " & Environment.GetFolderPath(Environment.SpecialFolder.Desktop) & "\Bulk_Monthly_Data_Entry_Templete.xlsx")
            End If

        Catch ex As Exception
            ' Only ex.Message is shown, and no save message appears when the save failed. The
            ' Finally below still runs afterwards.
            MsgBox(ex.Message, vbCritical)
        Finally
            ' The workbook is closed without saving (it was saved above, or the save failed) before
            ' Quit, so the instance has no open workbook and shows no save prompt. Quit runs even if
            ' Close throws; each is skipped when its object was never created.
            Try
                If newWorkbook IsNot Nothing Then newWorkbook.Close(False)
            Finally
                If newApp IsNot Nothing Then newApp.Quit()
            End Try

            ' Only the Application is released explicitly. The workbook and worksheet wrappers are
            ' just dropped and left to the GC.Collect below.
            ReleaseObject(newApp)
            ' Clearing the locals drops this method's references to the wrappers before the final
            ' collection.
            NewWorksheet = Nothing
            newWorkbook = Nothing
            newApp = Nothing
            ' This second collection runs after the locals are cleared. The one inside
            ' ReleaseObject ran while they were still referenced.
            GC.Collect()
        End Try
    End Sub

    ''' <summary>
    ''' Disposing the form closes it at once, with no confirmation.
    ''' </summary>
    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' The Excel objects are created before the Try, so a failure starting Excel propagates to the
    ''' caller. Anything thrown later is shown in a message box, and Finally still closes, quits
    ''' and releases.
    ''' </summary>
    Sub Bulk_Monthly_Data_Entry_Templete_Filled()
        ' Dim with New infers Excel.Application from the initializer. Unlike the blank generator,
        ' this Application is created outside the Try.
        Dim newApp = New Microsoft.Office.Interop.Excel.Application
        Dim missing As Object = System.Reflection.Missing.Value
        ' The base path is computed once and reused for the existence check, the SaveAs call and
        ' the success message.
        Dim FILE_NAME As String = Environment.GetFolderPath(Environment.SpecialFolder.Desktop) & "\Bulk_Monthly_Data_Entry_Templete.xlsx"
        Dim newWorkbook As Microsoft.Office.Interop.Excel.Workbook = newApp.Workbooks.Add
        ' The same case-insensitive name lookup as in the blank generator, but run before the Try,
        ' so a missing sheet is not caught here.
        Dim NewWorksheet As Microsoft.Office.Interop.Excel.Worksheet = newWorkbook.Worksheets("sheet1")

        Try
            ' The header written here matches the blank generator cell for cell. Any layout change
            ' has to be made in both methods to keep the two templates alike.
            With NewWorksheet
                .Range("A1").Value = "S.No."
                .Range("A1:A3").MergeCells = True
                .Range("B1").Value = "School Name"
                .Range("B1:B3").MergeCells = True
                .Range("C1").Value = "Dise Code"
                .Range("C1:C3").MergeCells = True
                .Range("D1").Value = "Financial Year (ex-2021-2022)"
                .Range("D1:D3").MergeCells = True
                .Range("E1").Value = "Month (Jan,Feb,Mar,..)"
                .Range("E1:E3").MergeCells = True
                .Range("F1").Value = "Meals Availed Status"
                .Range("F1:I1").MergeCells = True
                .Range("H2").Value = "Primary"
                .Range("I2").Value = "Upper Primary"
                .Range("F3").Value = "No. of School days During Month"
                .Range("G3").Value = "Actual No of Days MDM served"
                .Range("H3").Value = "Total Meals Served During the Month (Pry)"
                .Range("I3").Value = "Total Meals Served During the Month (Upry)"
                .Range("J1").Value = "Cooking Cost (in Rs.)"
                .Range("J1:M1").MergeCells = True
                .Range("J2").Value = "Primary"
                .Range("J2:K2").MergeCells = True
                .Range("J3").Value = "Received during the Month"
                .Range("K3").Value = "Expenditure During the Month"
                .Range("L2").Value = "Upper Primary"
                .Range("L2:M2").MergeCells = True
                .Range("L3").Value = "Received during the Month"
                .Range("M3").Value = "Expenditure During the Month"
                .Range("N1").Value = "Cook Cum Helpers Fund Details (In Rs.)"
                .Range("N1:O2").MergeCells = True
                .Range("N3").Value = "Received during the Month"
                .Range("O3").Value = "Expenditure During the Month"
                .Range("P1").Value = "MME  Fund Details (In Rs.)"
                .Range("P1:Q2").MergeCells = True
                .Range("P3").Value = "Received during the Month"
                .Range("Q3").Value = "Expenditure During the Month"
                .Range("R1").Value = "Details of food grain - Wheat (In KGs)"
                .Range("R1:U1").MergeCells = True
                .Range("R2").Value = "Primary"
                .Range("R2:S2").MergeCells = True
                .Range("R3").Value = "Received during the Month"
                .Range("S3").Value = "Expenditure During the Month"
                .Range("T2").Value = "Upper Primary"
                .Range("T2:U2").MergeCells = True
                .Range("T3").Value = "Received during the Month"
                .Range("U3").Value = "Expenditure During the Month"
                .Range("V1").Value = "Details of Foodgrain - Rice (In KGs)"
                .Range("V1:Y1").MergeCells = True
                .Range("V2").Value = "Primary"
                .Range("V2:W2").MergeCells = True
                .Range("V3").Value = "Received during the Month"
                .Range("W3").Value = "Expenditure During the Month"
                .Range("X2").Value = "Upper Primary"
                .Range("X2:Y2").MergeCells = True
                .Range("X3").Value = "Received during the Month"
                .Range("Y3").Value = "Expenditure During the Month"
                .Range("Z1").Value = "School Inspection? (Yes/No)"
                .Range("Z1:Z3").MergeCells = True
                .Range("AA1").Value = "School Inspection By Member of Task Force - Count"
                .Range("AA1:AA3").MergeCells = True
                .Range("AB1").Value = "School Inspection By District Officials - Count"
                .Range("AB1:AB3").MergeCells = True
                .Range("AC1").Value = "School Inspection By Block/Taluka Level Official - Count"
                .Range("AC1:AC3").MergeCells = True
                .Range("AD1").Value = "School Inspection By SMC Members - Count"
                .Range("AD1:AD3").MergeCells = True
                .Range("AE1").Value = "Untoward Incidents (If Any) - Count"
                .Range("AE1:AE3").MergeCells = True
                .Range("AF1").Value = "No. of cook-cum-helpers trained"
                .Range("AF1:AF3").MergeCells = True
                .Range("AG1").Value = "Children Health Status (No. of children)"
                .Range("AG1:AJ1").MergeCells = True
                .Range("AG2").Value = "Received 4 IFA tablets (Boys)"
                .Range("AG2:AG3").MergeCells = True
                .Range("AH2").Value = "Received 4 IFA tablets (Girls)"
                .Range("AH2:AH3").MergeCells = True
                .Range("AI2").Value = "Screened by Mobile Health (RBSK) team"
                .Range("AI2:AI3").MergeCells = True
                .Range("AJ2").Value = "Referred by mobile health (RBSK) team"
                .Range("AJ2:AJ3").MergeCells = True
                .Range("AK1").Value = "Remark"
                .Range("AK1:AK3").MergeCells = True

                .Range("A:A").ColumnWidth = 4
                .Range("B:B").ColumnWidth = 38
                .Range("C:C").ColumnWidth = 12
                .Range("C:C").ColumnWidth = 12
                .Range("D:AK").ColumnWidth = 11

                .Range("A1:AK3").HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter
                .Range("A1:AK3").VerticalAlignment = Excel.XlVAlign.xlVAlignCenter
                .Range("A1:AK3").WrapText = True
                .Range("A1:AK3").Font.Bold = True
                .Range("A1:AK3").Font.Size = 9
                .Range("A1:AK3").Font.Name = "CALIBRI"
                .Range("A1:AK3").Borders.LineStyle = Excel.XlLineStyle.xlContinuous

            End With
            If IO.File.Exists(FILE_NAME) = True Then
                ' As in the blank version, the first free numbered name is used when the base name
                ' is taken.
                For i = 1 To Integer.MaxValue
                    If System.IO.File.Exists(Environment.GetFolderPath(Environment.SpecialFolder.Desktop) & "\Bulk_Monthly_Data_Entry_Templete(" & i & ").xlsx") = False Then
                        ' Same save call as the blank generator: .xlsx format, defaults for the
                        ' four optional arguments, and access mode unchanged.
                        newWorkbook.SaveAs(Environment.GetFolderPath(Environment.SpecialFolder.Desktop) & "\Bulk_Monthly_Data_Entry_Templete(" & i & ").xlsx", _
                                  Microsoft.Office.Interop.Excel.XlFileFormat.xlWorkbookDefault, Missing, Missing, _
                                  Missing, Missing, Microsoft.Office.Interop.Excel.XlSaveAsAccessMode.xlNoChange)

                        ' The message rebuilds the numbered path, so it names the file that SaveAs
                        ' wrote.
                        MsgBox("The file has been saved at " & Environment.GetFolderPath(Environment.SpecialFolder.Desktop) & "\Bulk_Monthly_Data_Entry_Templete(" & i & ").xlsx")
                        Exit For
                    End If
                Next
            Else
                newWorkbook.SaveAs(FILE_NAME, _
                                 Microsoft.Office.Interop.Excel.XlFileFormat.xlWorkbookDefault, Missing, Missing, _
                                 Missing, Missing, Microsoft.Office.Interop.Excel.XlSaveAsAccessMode.xlNoChange)
                MsgBox("The file has been saved at " & FILE_NAME)
            End If


        Catch ex As Exception
            ' As in the blank generator, only the message text is shown, and cleanup still follows
            ' in the Finally.
            MsgBox(ex.Message, vbCritical)
        Finally
            ' Closed without saving, so an unsaved workbook shows no save prompt; Quit runs even if
            ' Close throws.
            Try
                ' No Nothing check is needed here, because reaching the Try means both the
                ' workbook and the Application were created.
                newWorkbook.Close(False)
            Finally
                newApp.Quit()
            End Try

            ' Only the Application wrapper is released explicitly. The workbook and worksheet
            ' references are just cleared below.
            ReleaseObject(newApp)
            NewWorksheet = Nothing
            newWorkbook = Nothing
            newApp = Nothing

            ' Final collection after all three locals are cleared, matching the blank generator's
            ' cleanup order.
            GC.Collect()
        End Try

    End Sub

    ''' <summary>
    ''' Each combo is checked for the exact text "Select" in order. The first one still unset gets
    ''' focus and the handler returns, so the order decides which control the user is sent to. The
    ''' financial year and month values are only checked here and are not passed to either
    ''' generator.
    ''' </summary>
    Private Sub btnDownload_Click(sender As Object, e As EventArgs) Handles btnDownload.Click
        If cmbFinancialYear.Text = "Select" Then
            cmbFinancialYear.Focus()
            Exit Sub
        End If
        If cmbMonth.Text = "Select" Then
            cmbMonth.Focus()
            Exit Sub
        End If
        If cmbTemplete.Text = "Select" Then
            cmbTemplete.Focus()
            Exit Sub
        End If
        ' The button stays disabled while a generator runs synchronously on the UI thread. The
        ' blank generator catches what its build and save throw, so the re-enable after it is reached.
        btnDownload.Enabled = False
        ' The generator is picked by exact text comparison. Any other text runs neither generator
        ' and only re-enables the button.
        If cmbTemplete.Text = "Bulk Monthly Data Entry Templete (Blank)" Then
            Bulk_Monthly_Data_Entry_Templete_Blank()
        ElseIf cmbTemplete.Text = "Bulk Monthly Data Entry Templete (Filled with School Name)" Then
            Bulk_Monthly_Data_Entry_Templete_Filled()
        End If
        btnDownload.Enabled = True
    End Sub

    ''' <summary>
    ''' Presets each combo's text to its first item, converted implicitly to String. This throws if
    ''' a combo has no items.
    ''' </summary>
    Private Sub frmDownloadTemplete_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        cmbFinancialYear.Text = cmbFinancialYear.Items(0)
        cmbMonth.Text = cmbMonth.Items(0)
        cmbTemplete.Text = cmbTemplete.Items(0)
    End Sub

    ''' <summary>
    ''' Handles Panel1.Paint but does nothing, so the panel draws only with its default painting.
    ''' </summary>
    Private Sub Panel1_Paint(sender As Object, e As PaintEventArgs) Handles Panel1.Paint

    End Sub
End Class
