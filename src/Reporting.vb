' Builds an effort-estimation report from the main form in one of two formats: an Excel workbook
' through COM automation, or an HTML page assembled as text. Both functions read the same form
' controls, work out the vulnerability-test effort as the total minus the four other activities,
' and write a summary table of activities. After that table they add one row for each checked list
' view item, using its sub-items 1 through 6. The Excel path runs under On Error Resume Next and
' bases its Boolean result on the save step alone. The HTML path has no error handler, so its
' failures surface as exceptions to the caller.
Imports System.IO

Imports Excel = Microsoft.Office.Interop.Excel

Module Reporting


#Region "XLS Report Gen"


    ''' <summary>
    ''' Writes a two-sheet workbook to filepath, with "Summary" first and "Detailed" second. It
    ''' returns True only when SaveAs raised no error.
    ''' </summary>
    Public Function XLSReportGen(ByVal filepath As String) As Boolean


        Dim ObjPubChk As ListView.CheckedListViewItemCollection

        Dim chkCount As Integer
        Dim item As ListViewItem
        Dim vulnefforts As Integer
        Dim xlApp As Excel.Application = Nothing
        Dim xlWorkbook As Excel.Workbook = Nothing
        Dim xlSheet As Excel.Worksheet = Nothing
        Dim xlSheets As Excel.Sheets = Nothing
        Dim xlRange As Excel.Range = Nothing

        ' Only checked rows are reported. An empty collection still produces the header row of the
        ' Detailed sheet.
        ObjPubChk = frmMain.ListView1.CheckedItems

        ' Example: a total of 40, report 4, findings 2, misc 2 and buffer 4 gives 40 - 12 = 28.
        ' This conversion runs before On Error Resume Next, so an empty or non-numeric text box
        ' throws to the caller and no Excel instance is started.
        vulnefforts = Convert.ToInt32(frmMain.txtTotalEfforts.Text) - (Convert.ToInt32(frmMain.txtRptGen.Text) + Convert.ToInt32(frmMain.txtFindDiscuss.Text) + Convert.ToInt32(frmMain.txtMisc.Text) + Convert.ToInt32(frmMain.txtBuffer.Text))

        'Initialize

        On Error Resume Next

        ' From here on, any failing call is skipped silently. If Excel cannot be created, every
        ' later step fails quietly, SaveAs errors, and the function returns False.
        xlApp = CreateObject("Excel.Application")

        ' Worksheets.Item(1) and Item(2) below both come from the new workbook's default sheets,
        ' so the workbook must start with at least two.
        xlWorkbook = xlApp.Workbooks.Add()

        'Summary WorkSheet


        xlSheet = xlWorkbook.Worksheets.Item(1)
        xlSheet.Name = "Summary"

        xlSheet.Cells(1, 1).Value = "Effort Estimation Summary"
        ' xlApp.Columns and the xlApp.Range/Selection calls below act on the active sheet, which
        ' is the Summary sheet at this point.
        xlApp.Columns("A:C").ColumnWidth = 30
        xlSheet.Cells(4, 1).Value = "Activity"
        xlSheet.Cells(4, 2).Value = "Efforts (In Hours)"

        xlSheet.Cells(5, 1).Value = "Vulnerability Test Effort"
        ' The derived effort is written as an Integer, while the other rows receive the raw text
        ' box strings.
        xlSheet.Cells(5, 2).Value = vulnefforts

        xlSheet.Cells(6, 1).Value = "Report Generation"
        xlSheet.Cells(6, 2).Value = frmMain.txtRptGen.Text

        xlSheet.Cells(7, 1).Value = "Findings Walkthrough"
        xlSheet.Cells(7, 2).Value = frmMain.txtFindDiscuss.Text

        xlSheet.Cells(8, 1).Value = "Misc Activity"
        xlSheet.Cells(8, 2).Value = frmMain.txtMisc.Text

        xlSheet.Cells(9, 1).Value = "Buffer"
        xlSheet.Cells(9, 2).Value = frmMain.txtBuffer.Text

        xlSheet.Cells(10, 1).Value = "Total"
        xlSheet.Cells(10, 2).Value = frmMain.txtTotalEfforts.Text

        xlSheet.Cells(15, 1).Value = "Note: For breakup of efforts (for tests) check the Detailed worksheet."

        xlSheet.Range("A1", "C1").Font.Bold = True
        xlSheet.Range("A1", "C1").Font.Size = 18
        xlSheet.Range("A1", "C1").Font.ColorIndex = 5

        xlRange = xlSheet.Cells

        ' The header formatting goes through Select and Selection, so it depends on the Summary
        ' sheet still being active.
        xlApp.Range("A4:B4").Select()

        xlApp.Selection.Font.size = 14
        xlApp.Selection.Font.Bold = True

        xlSheet.Range("A4", "B4").Interior.ColorIndex = 37
        xlSheet.Range("A4", "B4").Interior.Pattern = Excel.XlPattern.xlPatternSolid

        xlApp.Range("A10:B10").Select()
        xlApp.Selection.Font.Bold = True
        xlApp.Selection.Align.right()

        ' Releases the COM reference to the Summary sheet before xlSheet is reused for the second
        ' worksheet.
        System.Runtime.InteropServices.Marshal.ReleaseComObject(xlSheet)

        System.Runtime.InteropServices.Marshal.ReleaseComObject(xlSheets)

        'Detailed WorkSheet

        xlSheet = xlWorkbook.Worksheets.Item(2)
        ' The second sheet holds one row per checked test below a bold, shaded header in columns A
        ' through F.
        xlSheet.Name = "Detailed"

        ' Column widths are set through the application's active workbook rather than xlWorkbook,
        ' which is the same workbook here.
        xlApp.Worksheets.Item(2).columns("A").ColumnWidth = 30
        xlApp.Worksheets.Item(2).columns("B:C").ColumnWidth = 10
        xlApp.Worksheets.Item(2).columns("D").ColumnWidth = 20
        xlApp.Worksheets.Item(2).columns("E").ColumnWidth = 50
        xlApp.Worksheets.Item(2).columns("F").ColumnWidth = 40

        xlSheet.Cells(1, 1).Value = "Test Name"
        xlSheet.Cells(1, 2).Value = "Test ID"
        xlSheet.Cells(1, 3).Value = "Test Type"
        xlSheet.Cells(1, 4).Value = "Efforts (In Hours)"
        xlSheet.Cells(1, 5).Value = "Test Approach"
        xlSheet.Cells(1, 6).Value = "Optimisation/Correction Details"

        'Vuln Table Format Code

        xlSheet.Range("A1", "F1").Font.Bold = True
        xlSheet.Range("A1", "F1").Font.Size = 13
        xlSheet.Range("A1", "F1").Interior.ColorIndex = 37
        xlSheet.Range("A1", "F1").Interior.Pattern = Excel.XlPattern.xlPatternSolid

        xlRange = xlSheet.Cells

        ' Row 1 is the header, so data rows start at 2 and the counter advances once per checked
        ' item.
        chkCount = 2

        'Write values here according to the checked tests

        For Each item In ObjPubChk

            ' Sub-items 1 to 6 map to columns A to F, and the item's own text (sub-item 0) is not
            ' written. An item with fewer sub-items raises an error that Resume Next skips,
            ' leaving those cells empty.
            xlSheet.Cells(chkCount, 1).Value = item.SubItems(1).Text
            xlSheet.Cells(chkCount, 2).Value = item.SubItems(2).Text
            xlSheet.Cells(chkCount, 3).Value = item.SubItems(3).Text
            xlSheet.Cells(chkCount, 4).Value = item.SubItems(4).Text
            xlSheet.Cells(chkCount, 5).Value = item.SubItems(5).Text
            xlSheet.Cells(chkCount, 6).Value = item.SubItems(6).Text
            chkCount = chkCount + 1

        Next

        ' Clearing here discards errors left by the formatting and data steps.
        Err.Clear()
        xlWorkbook.SaveAs(filepath)
        ' The report counts as written when the save itself raised no error.
        XLSReportGen = (Err.Number = 0)

        ' The workbook is already saved, so closing with savechanges False avoids a save prompt.
        ' The result has already been decided at this point.
        xlWorkbook.Close(savechanges:=False)


        ' Quit ends the Excel instance started by CreateObject. Without it, the process stays
        ' running in the background.
        xlApp.Quit()

        xlApp = Nothing
        xlWorkbook = Nothing
        xlSheet = Nothing


        Exit Function

    End Function

#End Region



#Region "HTML Report Gen"

    ''' <summary>
    ''' Writes a single HTML page to filepath with the same summary and checked-test rows as the
    ''' Excel report. It returns True when every step completes and otherwise throws.
    ''' </summary>
    Public Function HTMLReportGen(ByVal filepath As String) As Boolean


        Dim ObjPubChk As ListView.CheckedListViewItemCollection

        Dim item As ListViewItem
        Dim vulnefforts As Integer

        Dim f As StreamWriter


        ObjPubChk = frmMain.ListView1.CheckedItems

        ' This is the same derivation as the Excel report, and it throws on any empty or
        ' non-numeric effort box.
        vulnefforts = Convert.ToInt32(frmMain.txtTotalEfforts.Text) - (Convert.ToInt32(frmMain.txtRptGen.Text) + Convert.ToInt32(frmMain.txtFindDiscuss.Text) + Convert.ToInt32(frmMain.txtMisc.Text) + Convert.ToInt32(frmMain.txtBuffer.Text))


        f = File.CreateText(filepath)

        'HTML tags

        Dim str1 As String
        ' The whole page is concatenated into str1 and written once at the end. Chr(34) supplies
        ' attribute quotes and Chr(62) the closing ">" of the table tags.
        str1 = "<HTML>" & vbCrLf
        str1 = str1 & "<HEAD>" & vbCrLf
        str1 = str1 & "<TITLE>Efforts Estimated Using TA-Mapper</TITLE>" & vbCrLf
        str1 = str1 & "</HEAD>" & vbCrLf & vbCrLf
        str1 = str1 & "<BODY>"
        str1 = str1 & "<H1>Efforts Estimated Using TA-Mapper</H1>" & vbCrLf
        str1 = str1 & "<BR>" & vbCrLf

        ' Text box values are placed into the markup exactly as entered.
        str1 = str1 & "<p style=" & Chr(34) & "margin-top: 0; margin-bottom: 0" & Chr(34) & "><b>Total Efforts Estimated:</b> " & frmMain.txtTotalEfforts.Text & " hours</p>"

        str1 = str1 & "<p style=" & Chr(34) & "margin-top: 0; margin-bottom: 0" & Chr(34) & ">&nbsp;</p>" & vbCrLf

        str1 = str1 & "<p style=" & Chr(34) & "margin-top: 0; margin-bottom: 0" & Chr(34) & ">Efforts Breakup</p>" & vbCrLf
        str1 = str1 & "<table border=" & Chr(34) & "1" & Chr(34) & " width=" & Chr(34) & "31%" & Chr(34) & " id=" & Chr(34) & "table1" & Chr(34) & Chr(62) & vbCrLf

        str1 = str1 & "<TR>" & vbCrLf
        str1 = str1 & "<td width=" & Chr(34) & "182" & Chr(34) & " align=" & Chr(34) & "center" & Chr(34) & "><b>Activity</b></td>" & vbCrLf
        str1 = str1 & "<td align=" & Chr(34) & "center" & Chr(34) & "><b>Effort (In hours)</b></td>" & vbCrLf
        str1 = str1 & "</TR>" & vbCrLf

        str1 = str1 & "<TR>" & vbCrLf
        str1 = str1 & "<td width=" & Chr(34) & "182" & Chr(34) & ">Vulnerability Test Effort</td>" & vbCrLf
        ' The Integer vulnefforts becomes text through the & operator.
        str1 = str1 & "<td align=" & Chr(34) & "center" & Chr(34) & ">" & vulnefforts & "</td>" & vbCrLf
        str1 = str1 & "</TR>" & vbCrLf

        str1 = str1 & "<TR>" & vbCrLf
        str1 = str1 & "<td width=" & Chr(34) & "182" & Chr(34) & ">Report Generation</td>" & vbCrLf
        str1 = str1 & "<td align=" & Chr(34) & "center" & Chr(34) & ">" & frmMain.txtRptGen.Text & "</td>" & vbCrLf
        str1 = str1 & "</TR>" & vbCrLf

        str1 = str1 & "<TR>" & vbCrLf
        str1 = str1 & "<td width=" & Chr(34) & "182" & Chr(34) & ">Findings Walkthrough</td>" & vbCrLf
        str1 = str1 & "<td align=" & Chr(34) & "center" & Chr(34) & ">" & frmMain.txtFindDiscuss.Text & "</td>" & vbCrLf
        str1 = str1 & "</TR>" & vbCrLf

        str1 = str1 & "<TR>" & vbCrLf
        str1 = str1 & "<td width=" & Chr(34) & "182" & Chr(34) & ">Misc Activity</td>" & vbCrLf
        str1 = str1 & "<td align=" & Chr(34) & "center" & Chr(34) & ">" & frmMain.txtMisc.Text & "</td>" & vbCrLf
        str1 = str1 & "</TR>" & vbCrLf

        str1 = str1 & "<TR>" & vbCrLf
        str1 = str1 & "<td width=" & Chr(34) & "182" & Chr(34) & ">Buffer</td>" & vbCrLf
        str1 = str1 & "<td align=" & Chr(34) & "center" & Chr(34) & ">" & frmMain.txtBuffer.Text & "</td>" & vbCrLf
        str1 = str1 & "</TR>" & vbCrLf

        str1 = str1 & "<TR>" & vbCrLf
        str1 = str1 & "<td align=" & Chr(34) & "right" & Chr(34) & " width=" & Chr(34) & "182" & Chr(34) & "><b>Total =</b></td>" & vbCrLf
        str1 = str1 & "<td align=" & Chr(34) & "center" & Chr(34) & "><b>" & frmMain.txtTotalEfforts.Text & "</b></td>" & vbCrLf
        str1 = str1 & "</TR>" & vbCrLf
        str1 = str1 & "</table>" & vbCrLf

        str1 = str1 & "<p style=" & Chr(34) & "margin-top: 0; margin-bottom: 0" & Chr(34) & ">&nbsp;</p>" & vbCrLf

        str1 = str1 & "<p style=" & Chr(34) & "margin-top: 0; margin-bottom: 0" & Chr(34) & ">List of vulnerabilities to be checked:</p>" & vbCrLf

        str1 = str1 & "<table border=" & Chr(34) & "1" & Chr(34) & " width=" & Chr(34) & "57%" & Chr(34) & " id=" & Chr(34) & "table2" & Chr(34) & Chr(62) & vbCrLf

        str1 = str1 & "<TR>" & vbCrLf
        str1 = str1 & "<td width=" & Chr(34) & "250" & Chr(34) & " align=" & Chr(34) & "center" & Chr(34) & "><b>Attack Name</b></td>" & vbCrLf
        str1 = str1 & "<td width=" & Chr(34) & "80" & Chr(34) & " align=" & Chr(34) & "center" & Chr(34) & "><b>Test ID</b></td>" & vbCrLf
        str1 = str1 & "<td width=" & Chr(34) & "77" & Chr(34) & " align=" & Chr(34) & "center" & Chr(34) & "><b>Test Type</b></td>" & vbCrLf
        str1 = str1 & "<td width=" & Chr(34) & "100" & Chr(34) & " align=" & Chr(34) & "center" & Chr(34) & "><b>Efforts (In hours)</b></td>" & vbCrLf
        str1 = str1 & "<td width=" & Chr(34) & "250" & Chr(34) & " align=" & Chr(34) & "center" & Chr(34) & "><b>Test Approach</b></td>" & vbCrLf
        str1 = str1 & "<td width=" & Chr(34) & "250" & Chr(34) & " align=" & Chr(34) & "center" & Chr(34) & "><b>Optimisation/Correction Details</b></td>" & vbCrLf
        str1 = str1 & "</TR>" & vbCrLf


        ' Each checked item adds one table row, with sub-items 1 to 6 in the same column order as
        ' the Excel Detailed sheet.
        For Each item In ObjPubChk

            str1 = str1 & "<TR>" & vbCrLf
            str1 = str1 & "<td width=" & Chr(34) & "300" & Chr(34) & " align=" & Chr(34) & "left" & Chr(34) & ">" & item.SubItems(1).Text & "</td>" & vbCrLf
            str1 = str1 & "<td align=" & Chr(34) & "left" & Chr(34) & ">" & item.SubItems(2).Text & "</td>" & vbCrLf
            str1 = str1 & "<td align=" & Chr(34) & "left" & Chr(34) & ">" & item.SubItems(3).Text & "</td>" & vbCrLf
            str1 = str1 & "<td align=" & Chr(34) & "left" & Chr(34) & ">" & item.SubItems(4).Text & "</td>" & vbCrLf
            str1 = str1 & "<td width=" & Chr(34) & "300" & Chr(34) & " align=" & Chr(34) & "left" & Chr(34) & ">" & item.SubItems(5).Text & "</td>" & vbCrLf
            str1 = str1 & "<td width=" & Chr(34) & "300" & Chr(34) & " align=" & Chr(34) & "left" & Chr(34) & ">" & item.SubItems(6).Text & "</td>" & vbCrLf

            str1 = str1 & "</TR>" & vbCrLf


        Next

        str1 = str1 & "</table>" & vbCrLf
        str1 = str1 & "</BODY>" & vbCrLf

        str1 = str1 & "</HTML>" & vbCrLf

        ' WriteLine adds one more line break after the final vbCrLf.
        f.WriteLine(str1)

        ' Close flushes the buffered text to disk and releases the file.
        f.Close()
        HTMLReportGen = True

    End Function

#End Region


End Module
