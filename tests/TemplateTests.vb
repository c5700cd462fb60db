''' <summary>
''' Checks that the template download window writes the bulk monthly entry workbook into a desktop
''' folder and reports where it went. The constructor empties a temp folder, points XDG_DESKTOP_DIR
''' at it, and opens the download window through Home's non-public click handler. Download picks the
''' year, month and template, then returns the single message shown. Saved workbooks are opened with
''' ClosedXML to check headers, merges and formatting, and repeated saves check the numbered names
''' used when a file already exists.
''' </summary>
Public Class TemplateTests
    Inherits AppTest
    Private ReadOnly Desktop As String = Path.Combine(Path.GetTempPath(), "pmposhan-desktop")

    Public Sub New()
        ' Deleting and recreating the folder means file numbering starts from the bare name in
        ' every test.
        If Directory.Exists(Desktop) Then Directory.Delete(Desktop, True)
        Directory.CreateDirectory(Desktop)
        ' The expected saved-at paths all sit under this folder.
        Environment.SetEnvironmentVariable("XDG_DESKTOP_DIR", Desktop)
        ' Opened as Home's handler opens it: the Home button is disabled in the designer.
        F.frmHome.Show()
        ' Reflection is needed because the handler is not public.
        GetType(PM_POSHAN_MIS_PRO.frmHome).GetMethod("btnDownloadTemplete_Click", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(F.frmHome, {Nothing, EventArgs.Empty})
    End Sub

    Public Overrides Sub Dispose()
        MyBase.Dispose()
        ' Clearing the variable keeps the temp folder from acting as the desktop outside these
        ' tests.
        Environment.SetEnvironmentVariable("XDG_DESKTOP_DIR", Nothing)
    End Sub

    Private Function Download(choice As Integer) As String
        With F.frmDownloadTemplete
            ' Indexes 1 and 4 fix the year and month; the template index chooses which workbook is
            ' written.
            .cmbFinancialYear.SelectedIndex = 1
            .cmbMonth.SelectedIndex = 4
            .cmbTemplete.SelectedIndex = choice
            Using d As New Dialogs("OK")
                .btnDownload.PerformClick()
                Return d.Seen.Single()
            End Using
        End With
    End Function

    <Fact>
    Public Sub BlankTemplateIsSavedWithItsHeaderThenUnderTheNextName()
        Assert.Equal("PMPOSHANMISPRO: The file has been saved at " & Desktop & "\Bulk_Monthly_Data_Entry_Templete.xlsx", Download(1))
        Using book As New XLWorkbook(Path.Combine(Desktop, "Bulk_Monthly_Data_Entry_Templete.xlsx"))
            Dim sheet = book.Worksheet("Sheet1")
            Assert.Equal("Cooking Cost (in Rs.)", sheet.Cell("J1").GetString())
            Assert.Equal("Remark", sheet.Cell("AK1").GetString())
            Dim merges = sheet.MergedRanges.Select(Function(r) r.RangeAddress.ToStringRelative()).ToList()
            Assert.Contains("J1:M1", merges)
            Assert.Contains("AK1:AK3", merges)
            Assert.True(sheet.Cell("C2").Style.Font.Bold)
            Assert.Equal(38, sheet.Column("B").Width)
        End Using
        ' A second save under the same name gets (1), and a third gets (2).
        Assert.Equal("PMPOSHANMISPRO: The file has been saved at " & Desktop & "\Bulk_Monthly_Data_Entry_Templete(1).xlsx", Download(1))
        Assert.True(File.Exists(Path.Combine(Desktop, "Bulk_Monthly_Data_Entry_Templete(1).xlsx")))
        Assert.Equal("PMPOSHANMISPRO: The file has been saved at " & Desktop & "\Bulk_Monthly_Data_Entry_Templete(2).xlsx", Download(1))
    End Sub

    <Fact>
    Public Sub FilledChoiceSavesItsFileAndReportsIt()
        Assert.Equal("PMPOSHANMISPRO: The file has been saved at " & Desktop & "\Bulk_Monthly_Data_Entry_Templete.xlsx", Download(2))
        Using book As New XLWorkbook(Path.Combine(Desktop, "Bulk_Monthly_Data_Entry_Templete.xlsx"))
            Assert.Equal("Dise Code", book.Worksheet("Sheet1").Cell("C1").GetString())
        End Using
        ' An empty file at (1) makes the next save go on to (2), so a taken number is skipped
        ' rather than overwritten.
        File.WriteAllText(Path.Combine(Desktop, "Bulk_Monthly_Data_Entry_Templete(1).xlsx"), "")
        Assert.Equal("PMPOSHANMISPRO: The file has been saved at " & Desktop & "\Bulk_Monthly_Data_Entry_Templete(2).xlsx", Download(2))
    End Sub

    <Fact>
    Public Sub TemplateLeftOnSelectTakesTheFocusAndWritesNothing()
        With F.frmDownloadTemplete
            .cmbFinancialYear.SelectedIndex = 1
            .cmbMonth.SelectedIndex = 4
            ' With no template chosen, the click only focuses the template list, and the folder
            ' stays empty.
            .btnDownload.PerformClick()
            Assert.True(.cmbTemplete.Focused)
        End With
        Assert.Empty(Directory.GetFiles(Desktop))
    End Sub
End Class
