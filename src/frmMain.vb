' Reads a security-test workbook through Excel interop, writes its attack list to config.xml and
' shows it in ListView1 for effort estimation. The expected order is Browse (fills the category
' combo and enables Load), then Load (writes the XML, reads the Inputs sheet values into shared
' fields and lists the category sheet). Checking rows keeps SelectedAttacks, the running effort
' total, in step with the checked attacks. Finalise drops unchecked attacks, Calculate adds the
' extra effort boxes to that total, and the report button writes the result as HTML or XLS.
Imports System.Xml
Imports System.IO
Public Class frmMain
    ''' <summary>
    ''' ResetForm runs first and clears the combo, so browsing again doesn't add the five categories
    ''' twice. The combo and Load button are enabled after the dialog whatever its result.
    ''' </summary>
    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Browse.Click

        ResetForm()
        Dim objFileBrowser As New OpenFileDialog
        objFileBrowser.Title = "Select TAM-Config.xls"
        objFileBrowser.InitialDirectory = "c:\"
        objFileBrowser.Filter = "All Files (*.*)|*.*|" & "Excel File (*.xls)|*.xls"
        ' FilterIndex is one-based, so 2 selects the Excel filter.
        objFileBrowser.FilterIndex = 2
        objFileBrowser.RestoreDirectory = True
        If objFileBrowser.ShowDialog() = DialogResult.OK Then
            txtFilePath.Text = objFileBrowser.FileName
        End If
        cboItems.Enabled = True
        With cboItems
            ' btnLoadItems_Click picks the sheet by SelectedIndex (0 to 4), not by the number
            ' paired with each caption.
            .Items.Add(New My_cboList("C&S Vulnerability Category", 1)) ' Add items to the combo box
            .Items.Add(New My_cboList("CWE Vulnerability Category (Not Available)", 2))
            .Items.Add(New My_cboList("Seven Pernicious Kingdoms", 3))
            .Items.Add(New My_cboList("OWASP Top Ten (Not Available)", 4))
            .Items.Add(New My_cboList("Custom Category(Not Available)", 5))
            .SelectedIndex = 0                  ' Set default value, otherwise the combobox remains blank
        End With
        btnLoadItems.Enabled = True
    End Sub

    ''' <summary>
    ''' Writes config.xml in the working directory from sheet vulcat: a CSV root, one child per
    ''' category row, and a Test element per attack row. If the workbook or sheet can't be opened,
    ''' the writer and Excel are closed and the error goes back to the caller.
    ''' </summary>
    Public Sub CreateAttackXML(ByVal fPath As String, ByVal vulcat As String)

        Dim xmlfile As XmlTextWriter
        Dim Temp(4) As String
        Dim tint, inpx, iny As Integer
        Dim CategoryOpen As Boolean
        Dim xapp As Microsoft.Office.Interop.Excel.Application
        Dim xbook As Microsoft.Office.Interop.Excel.Workbook
        Dim xsheet As Microsoft.Office.Interop.Excel.Worksheet

        ' With Nothing as the encoding, the writer emits UTF-8 and leaves the encoding out of the
        ' XML declaration.
        xmlfile = New XmlTextWriter("config.xml", Nothing)
        xmlfile.WriteStartDocument()
        xmlfile.WriteStartElement("CSV")

        GenerateConfig()
        xapp = New Microsoft.Office.Interop.Excel.Application
        Try
            xbook = xapp.Workbooks.Open(fPath)
            xsheet = xbook.Worksheets(vulcat)
        Catch
            ' With no workbook, or no such sheet in it, config.xml and Excel are let go before the
            ' error goes on to the caller.
            xmlfile.Close()
            xapp.Quit()
            releaseObject(xapp)
            Throw
        End Try

        ' Rows 3 to 100 are read. A cell reading "EOF" in any of columns A to D ends the scan
        ' early at Loop1.
        For tint = 3 To 100
            ' A row with column B empty closes the category before it and opens an element named
            ' after its column A text.
            If (xsheet.Cells(tint, 2).value) = "" Then
                If CategoryOpen Then xmlfile.WriteEndElement()
                xmlfile.WriteStartElement(Trim(xsheet.Cells(tint, 1).value))
                CategoryOpen = True
            End If
            inpx = 0
            ' Temp(0) to Temp(3) take columns A to D: Temp(1) is the attack name, Temp(2) its test
            ' ID and Temp(3) its estimation type.
            For iny = 1 To 4
                Temp(inpx) = xsheet.Cells(tint, iny).value
                If (Temp(inpx) = "EOF") Then
                    GoTo Loop1
                End If
                inpx = inpx + 1
                If inpx >= 4 Then inpx = 0
            Next
            ' Only rows with column B text become Test elements. Example: a row "Injection" with B
            ' empty opens <Injection>, and a next row with B "SQL", C "T1", D "Manual" writes a
            ' Test holding those three values inside it.
            If Trim(Temp(1)) <> "" Then
                xmlfile.WriteStartElement("Test", "TAA001", "Test")
                xmlfile.WriteAttributeString("TestCategory", "urn:Security", "TestCategory")
                xmlfile.WriteElementString("Attack_Name", Trim(Temp(1)))
                xmlfile.WriteElementString("TestID", Trim(Temp(2)))
                xmlfile.WriteElementString("Estimation_Type", Trim(Temp(3)))
                xmlfile.WriteEndElement()
            End If
        Next
        ' This is reached only when all rows up to 100 are read without EOF, and it closes the
        ' last category.
        xmlfile.WriteEndElement()
' From EOF the jump lands here with the category still open, so the end element below closes it
' and WriteEndDocument closes CSV. On the full-scan path that same end element closes CSV instead.
Loop1:
        xbook.Close()
        xapp.Quit()
        xmlfile.WriteEndElement()
        xmlfile.WriteEndDocument()
        xmlfile.Flush()
        xmlfile.Close()

        ' The COM objects are released only after the workbook is closed and Excel has quit.
        releaseObject(xapp)
        releaseObject(xbook)
        releaseObject(xsheet)
    End Sub

    ''' <summary>
    ''' Reads cells C2 to C7 of the Inputs sheet into the shared fields, then adds one ListView1 row
    ''' per row of sheet vulcat from row 3 until EOF or row 100.
    ''' </summary>
    Public Sub LoadExcel(ByVal fPath As String, ByVal vulcat As String)

        ' Temp has eight entries though only four are filled, so each ListViewItem built from it
        ' has eight columns. ListView1_ItemChecked writes and reads columns 4 to 6 of these rows.
        Dim Temp(7) As String
        Dim tint, inpx, iny As Integer

        Dim xapp As New Microsoft.Office.Interop.Excel.Application
        Dim xbook As Microsoft.Office.Interop.Excel.Workbook
        ' Open input sheet and assign all the value constants and proceed to read attack category
        Dim xsheet As Microsoft.Office.Interop.Excel.Worksheet

        Dim lsrow As ListViewItem

        Try
            xbook = xapp.Workbooks.Open(fPath)
            xsheet = xbook.Worksheets("Inputs")
            nURL = xsheet.Cells(2, 3).value
            oURL = xsheet.Cells(3, 3).value
            nGET = xsheet.Cells(4, 3).value
            nPOST = xsheet.Cells(5, 3).value
            nPrivfunc = xsheet.Cells(6, 3).value
            nRoles = xsheet.Cells(7, 3).value

            ' The Inputs sheet is released before the variable is pointed at the category sheet,
            ' which is released at the end.
            releaseObject(xsheet)
            xsheet = xbook.Worksheets(vulcat)
        Catch
            ' Excel is let go when the workbook or a sheet is missing.
            xapp.Quit()
            releaseObject(xapp)
            Throw
        End Try
        lsrow = New ListViewItem

        For tint = 3 To 100
            inpx = 0
            For iny = 1 To 4
                Temp(inpx) = xsheet.Cells(tint, iny).value
                If Temp(inpx) = "EOF" Then
                    GoTo Loop1
                End If
                inpx = inpx + 1
                If inpx >= 4 Then inpx = 0
            Next
            ' All four filled entries are overwritten on each pass, so no row carries values over
            ' from the row before it.
            lsrow = New ListViewItem(Temp)
            ListView1.Items.Add(lsrow) ' Very nice, add items to list view
            ' A row with column A text is a category heading and is drawn white on black. A
            ' nonzero Len counts as True.
            If Len(lsrow.Text) Then
                lsrow.BackColor = Color.Black
                lsrow.ForeColor = Color.White
            End If

        Next
Loop1:
        xbook.Close()
        xapp.Quit()
        releaseObject(xapp)
        releaseObject(xbook)
        releaseObject(xsheet)
    End Sub

    ''' <summary>
    ''' Drops the COM reference held by obj and ignores a failed release. A full garbage collection
    ''' runs on every call, from Finally.
    ''' </summary>
    Private Sub releaseObject(ByVal obj As Object)

        Try
            System.Runtime.InteropServices.Marshal.ReleaseComObject(obj)
            obj = Nothing
        Catch ex As Exception
            obj = Nothing
        Finally
            System.GC.Collect()
        End Try

    End Sub
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Close()
    End Sub
    ''' <summary>
    ''' A filled list is only cleared; an empty one is rebuilt. config.xml always comes from
    ''' CS-VCat: picking index 2 writes it from CS-VCat, then lists 7PK-VCat.
    ''' </summary>
    Private Sub btnLoadItems_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoadItems.Click
        ' I hate exit button, which either does the same functionality as delete and does something extra or becomes redundent
        ' As user might press the delete key. Hence the idea in place is to toggle the items from list
        ' A missing workbook or sheet is reported, and the list stays empty.
        On Error GoTo LoadFailed
        If ListView1.Items.Count Then
            ListView1.Items.Clear()
        Else
            CreateAttackXML(txtFilePath.Text, "CS-VCat")
            ' The effort total restarts at zero for the fresh list.
            SelectedAttacks = 0
            Select Case cboItems.SelectedIndex
                Case 0
                    LoadExcel(txtFilePath.Text, "CS-VCat")
                Case 1
                    MessageBox.Show("This category is not activated in Beta", "TA-Mapper", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Case 2
                    LoadExcel(txtFilePath.Text, "7PK-VCat")
                Case 3
                    MessageBox.Show("This category is not activated in Beta", "TA-Mapper", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Case 4
                    MessageBox.Show("This category is not activated in Beta", "TA-Mapper", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End Select
        End If
        Exit Sub
' Any error raised while reading Excel lands here and its description is shown. Rows added before
' the error stay in the list.
LoadFailed:
        MessageBox.Show(Err.Description, "TA-Mapper", MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Sub

    ''' <summary>
    ''' Leaves the combo, the list and the effort total empty, ready for a new workbook.
    ''' </summary>
    Private Sub ResetForm()
        cboItems.Items.Clear()
        cboItems.Enabled = False
        ListView1.Items.Clear()
        SelectedAttacks = 0
    End Sub
    Private Sub cboItems_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboItems.SelectionChangeCommitted
        ' Clearing here makes the next Load click rebuild the list for the new category instead of
        ' only clearing it.
        ListView1.Items.Clear()
    End Sub

    Private Sub but_Finalise_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFinalise.Click

        Dim totalItems As Integer
        Dim index As Integer

        totalItems = ListView1.Items.Count
        ' Walking from the end keeps RemoveAt from shifting rows not yet visited: with five rows,
        ' removing index 3 leaves 0 to 2 in place.
        For index = totalItems - 1 To 0 Step -1
            ' Rows with an empty column 2 are category rows and stay even when unchecked; only
            ' unchecked attack rows are removed.
            If ListView1.Items(index).Checked = False And ListView1.Items(index).SubItems(2).Text <> "" Then ListView1.Items.RemoveAt(index)
        Next
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        frmOptimise.Show()
    End Sub

    ''' <summary>
    ''' Checking a row fills in its effort and mode and adds effort(TestCat) to SelectedAttacks.
    ''' Unchecking clears those columns and subtracts either effort(TestCat) or the hours held in
    ''' column 4. The total is echoed to txtTempBuffer.
    ''' </summary>
    Private Sub ListView1_ItemChecked(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckedEventArgs) Handles ListView1.ItemChecked

        Dim TestCat As String
        Dim CurrentEffort As Double

        ' Item checked? add / remove under total effort

        If ListView1.Items(e.Item.Index).SubItems(2).Text = "" And ListView1.Items(e.Item.Index).SubItems(3).Text = "" And e.Item.Checked = True Then
            ' Setting Checked here raises ItemChecked again, so the unchecked path runs before the
            ' message shows.
            e.Item.Checked = False
            MessageBox.Show("Vulnerability category cannot be checked. Select individual attacks.", "TA-Mapper", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        TestCat = ListView1.Items(e.Item.Index).SubItems(3).Text
        CurrentEffort = SelectedAttacks
        ' For a Custom or optimised row the hours come from the value in the effort column, not
        ' from effort(). So this must be read before that column is cleared below.
        Dim OldEffort As Double
        If (e.Item.Checked) Then
            ListView1.Items(e.Item.Index).SubItems(4).Text = effort(TestCat)
            ListView1.Items(e.Item.Index).SubItems(5).Text = "Manual (Only)"
            ' Example: with a total of 10 and effort(TestCat) giving 4, the row shows 4 and the
            ' total becomes 14.
            CurrentEffort = effort(TestCat) + SelectedAttacks

        Else ' To detect differentiation between custom and others

            If (ListView1.Items(e.Item.Index).SubItems(4).Text <> "") Then
                OldEffort = ListView1.Items(e.Item.Index).SubItems(4).Text
            End If

            ListView1.Items(e.Item.Index).SubItems(4).Text = ""
            ListView1.Items(e.Item.Index).SubItems(5).Text = ""
            ' A zero total skips the subtraction and stays 0.
            If CurrentEffort Then
                ' A row that Optimise Effort changed holds its details in column 6, and gives back
                ' its column 4 value, as a Custom row does.
                If (TestCat <> "Custom") And ListView1.Items(e.Item.Index).SubItems(6).Text = "" Then
                    ' Example: unchecking that row takes a total of 14 back to 10, while a Custom
                    ' row holding 6 in column 4 takes 10 down to 4.
                    CurrentEffort = SelectedAttacks - effort(TestCat)
                Else
                    CurrentEffort = SelectedAttacks - OldEffort
                End If
            End If
        End If
        ' A subtraction larger than the total, such as 3 minus 4, is held at 0.
        If CurrentEffort < 0 Then CurrentEffort = 0
        SelectedAttacks = CurrentEffort
        txtTempBuffer.Text = SelectedAttacks
    End Sub

    Private Sub ContextMenuStrip1_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ContextMenuStrip1.ItemClicked

        Dim selection As String

        selection = e.ClickedItem.Text ' We are in bussiness !
        Select Case selection
            Case "Optimise Effort"
                On Error Resume Next
                frmOptimise.Show()
            Case "Set Custom Value"
                On Error Resume Next
                ' The focused row needs column 3 text, so category rows can't be made Custom.
                ' Because the row is marked Custom before it is checked, ListView1_ItemChecked
                ' adds effort("Custom").
                If ListView1.FocusedItem IsNot Nothing AndAlso Len(ListView1.Items(ListView1.FocusedItem.Index).SubItems(3).Text) Then
                    ListView1.Items(ListView1.FocusedItem.Index).SubItems(3).Text = "Custom"
                    ListView1.Items(ListView1.FocusedItem.Index).Checked = True
                    ListIndex = ListView1.FocusedItem.Index
                    frmCustomvalue.Show()
                End If
        End Select

    End Sub

    Private Sub ListView1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView1.MouseUp
        ' Attach context menu to items
        Select Case e.Button
            Case Windows.Forms.MouseButtons.Right
                ' e.Location is relative to ListView1, so the menu opens at the pointer.
                ContextMenuStrip1.Show(ListView1, e.Location)
        End Select
    End Sub

    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim ctrl As Control
        For Each ctrl In Me.Controls
            If TypeOf ctrl Is MdiClient Then
                ' The MDI client area takes the form's background colour.
                ctrl.BackColor = Me.BackColor
            End If
        Next
    End Sub

    Private Sub txtBuffer_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBuffer.LostFocus

        Dim varNumber As Integer
        On Error Resume Next
        ' A non-numeric entry makes the conversion fail, leaving varNumber at 0, so the box resets
        ' to 5. Values from 5 to 10 inclusive are kept.
        varNumber = Convert.ToInt32(txtBuffer.Text)

        If varNumber < 5 Or varNumber > 10 Then
            MessageBox.Show("The buffer must be 5% to 10% of total effort and the value should be inbetween 5 and 10", "Invalid buffer value!")
            txtBuffer.Text = "5"
        End If

    End Sub

    Private Sub btnCalculate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalculate.Click
        Dim totalEff As Integer
        ' Math.Round on a Double rounds halves to even, so 12.5 becomes 12; with 4, 2, 1 and 5 in
        ' the other boxes the total is 24. Convert.ToInt32 throws on non-numeric text.
        totalEff = Math.Round(SelectedAttacks) + Convert.ToInt32(txtRptGen.Text) + Convert.ToInt32(txtFindDiscuss.Text) + Convert.ToInt32(txtMisc.Text) + Convert.ToInt32(txtBuffer.Text)
        txtTotalEfforts.Text = Convert.ToString(totalEff)
    End Sub

    Private Sub txtRptGen_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRptGen.LostFocus
        On Error Resume Next
        ' A negative entry is reset to 0; the three handlers below do the same for their boxes.
        If Convert.ToInt32(txtRptGen.Text) < 0 Then
            MessageBox.Show("Are you nut?", "Invalid value!")
            txtRptGen.Text = "0"
        End If
    End Sub
    Private Sub txtFindDiscuss_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFindDiscuss.LostFocus
        On Error Resume Next
        If Convert.ToInt32(txtFindDiscuss.Text) < 0 Then
            MessageBox.Show("Are you nut?", "Invalid value!")
            txtFindDiscuss.Text = "0"
        End If
    End Sub
    Private Sub txtMisc_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMisc.LostFocus
        On Error Resume Next
        If Convert.ToInt32(txtMisc.Text) < 0 Then
            MessageBox.Show("Are you nut?", "Invalid value!")
            txtMisc.Text = "0"
        End If
    End Sub
    Private Sub txtTotalEfforts_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTotalEfforts.LostFocus
        On Error Resume Next
        If Convert.ToInt32(txtTotalEfforts.Text) < 0 Then
            MessageBox.Show("Are you nut?", "Invalid value!")
            txtTotalEfforts.Text = "0"
        End If
    End Sub

    Private Sub btnGenReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGenReport.Click
        Dim savefile As New SaveFileDialog

        ' CreatePrompt asks before creating a file that doesn't yet exist.
        savefile.CreatePrompt = True
        savefile.FileName = "Efforts-Report"
        savefile.Filter = "HTML File|*.html|Excel File|*.xls"

        If savefile.ShowDialog() = DialogResult.OK Then
            ' The report type follows the file name's ending; any other ending writes nothing and
            ' shows no message.
            If Microsoft.VisualBasic.Right(savefile.FileName, 4) = ".xls" Then
                XLSReportGen(savefile.FileName)
                MessageBox.Show("Report generated!", "Confirmation", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ElseIf Microsoft.VisualBasic.Right(savefile.FileName, 5) = ".html" Then
                HTMLReportGen(savefile.FileName)
                MessageBox.Show("Report generated!", "Confirmation", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If
    End Sub

    Private Sub txtTotalEfforts_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTotalEfforts.TextChanged
        ' Add for list item no need to enable.
        If txtTotalEfforts.Text = "0" Or ListView1.Items.Count = 0 Then
            btnGenReport.Enabled = False
        Else
            btnGenReport.Enabled = True
        End If
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' The address is opened by the system's default handler.
        Process.Start("www.tools.example")
    End Sub

    Private Sub ListView1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged

    End Sub

    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        Process.Start("http://tools.example/donate.aspx")
    End Sub

    Private Sub ContextMenuStrip1_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening

    End Sub
End Class
