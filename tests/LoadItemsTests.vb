Imports System.IO
Imports NPOI.HSSF.UserModel

Public Class LoadItemsTests
    <Theory>
    <InlineData("CS-VCat", "Authentication_Authorisation")>
    <InlineData("7PK-VCat", "InputValidation")>
    Public Sub LoadItemsListsTheCatalogueAndReadsTheMetrics(ByVal vulcat As String, ByVal firstCategory As String)
        ' Both config files are deleted first from the working directory, so the checks below read
        ' only what this load writes.
        File.Delete("config.xml")
        File.Delete("config1.xml")
        LoadCatalogue(vulcat)

        ' Both catalogues give 11 rows. Category rows are white on black with their name in Text,
        ' and test rows have an empty Text with name, test ID and estimation type in sub-items 1
        ' to 3.
        Assert.Equal(11, Main.ListView1.Items.Count)
        Dim category As ListViewItem = Main.ListView1.Items(0)
        Assert.Equal(firstCategory, category.Text)
        Assert.Equal(Color.Black, category.BackColor)
        Assert.Equal(Color.White, category.ForeColor)
        Assert.Equal({"", "XSS", "S005", "T1"}, {Row("XSS").Text, Row("XSS").SubItems(1).Text, Row("XSS").SubItems(2).Text, Row("XSS").SubItems(3).Text})
        Assert.NotEqual(Color.Black, Row("XSS").BackColor)
        ' The workbook's metrics land in the shared Estimate fields and are the same for either
        ' catalogue.
        Assert.Equal({120, 60, 180, 120, 4, 3}, {TA_Mapper.Estimate.nURL, TA_Mapper.Estimate.oURL, TA_Mapper.Estimate.nGET, TA_Mapper.Estimate.nPOST, TA_Mapper.Estimate.nPrivfunc, TA_Mapper.Estimate.nRoles})
        Assert.Contains("<Attack_Name>XSS</Attack_Name><TestID>S005</TestID><Estimation_Type>T1</Estimation_Type>", File.ReadAllText("config.xml"))
        ' Each category closes before the next one opens.
        Assert.Contains("</Test:TAA001></Authentication_Authorisation><Session_Cookie>", File.ReadAllText("config.xml"))
        Assert.Contains("<Estimator_Config>", File.ReadAllText("config1.xml"))
    End Sub

    <Fact>
    Public Sub LoadItemsWithNoWorkbookOrSheetSaysSoAndLeavesConfigXmlFree()
        LoadCatalogue()
        Main.ListView1.Items.Clear()
        ' A cancelled file dialog leaves the path empty, and Load Items enabled.
        Main.txtFilePath.Text = ""
        Main.btnLoadItems.Enabled = True
        ' The empty path produces one message, captioned TA-Mapper.
        Assert.Equal({"TA-Mapper"}, Messages(AddressOf Main.btnLoadItems.PerformClick))
        ' An unknown sheet name must fail with an ArgumentException or a subtype, and the Excel
        ' stub's Sheets lookup throws one for a name it can't find. Loading again afterwards must
        ' still give 11 rows.
        Assert.ThrowsAny(Of ArgumentException)(Sub() Main.CreateAttackXML(Workbook, "OWASP"))
        LoadCatalogue()
        Assert.Equal(11, Main.ListView1.Items.Count)
    End Sub

    <Fact>
    Public Sub ExcelReportHoldsTheSummaryAndOneDetailedRowPerCheckedTest()
        LoadCatalogue()
        Tick("Authorisation", "XSS")
        Main.btnCalculate.PerformClick()
        Dim path As String = IO.Path.Combine(IO.Path.GetTempPath(), "Efforts-Report.xls")
        ' The old file is deleted first, so a report left by an earlier run can't pass the checks.
        File.Delete(path)

        TA_Mapper.Reporting.XLSReportGen(path)

        Dim book As HSSFWorkbook
        Using stream As FileStream = File.OpenRead(path)
            book = New HSSFWorkbook(stream)
        End Using
        Dim summary = book.GetSheetAt(0)
        Assert.Equal("Summary", summary.SheetName)
        ' 2 + 2.5 rounds to 4; 4 + 8 + 2 + 0 + 5 = 19, less the four other activities.
        Assert.Equal("Vulnerability Test Effort", summary.GetRow(4).GetCell(0).StringCellValue)
        ' NPOI rows are 0-based, so GetRow(4) is the sheet's fifth row; the effort there is stored
        ' as a number, while the total at GetRow(9) is text.
        Assert.Equal(4.0, summary.GetRow(4).GetCell(1).NumericCellValue)
        Assert.Equal("19", summary.GetRow(9).GetCell(1).StringCellValue)
        Dim detailed = book.GetSheetAt(1)
        Assert.Equal("Detailed", detailed.SheetName)
        Assert.Equal("Authorisation", detailed.GetRow(1).GetCell(0).StringCellValue)
        ' Detailed lists the ticked tests in list order from the second row, with the effort in
        ' column 3 as text. The absence of a third test row shows that unticked tests are left
        ' out.
        Assert.Equal("2", detailed.GetRow(1).GetCell(3).StringCellValue)
        Assert.Equal("XSS", detailed.GetRow(2).GetCell(0).StringCellValue)
        Assert.Null(detailed.GetRow(3))
    End Sub
End Class
