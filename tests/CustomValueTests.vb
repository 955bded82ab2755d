''' <summary>
''' Drives Set Custom Value from end to end: it ticks XSS, focuses CRLF, raises the context menu's
''' protected OnItemClicked through reflection, then fills in and applies frmCustomvalue. It expects
''' CRLF to end up ticked and typed Custom at 3.5 hours, the total to read 6 (2.5 + 3.5), and
''' unticking CRLF to take exactly 3.5 back off.
''' </summary>
Public Class CustomValueTests
    <Fact>
    Public Sub SetCustomValueOverridesTheRowAndTheTotalCountsIt()
        LoadCatalogue()
        Tick("XSS")
        Dim crlf As ListViewItem = Row("CRLF")
        Main.ListView1.FocusedItem = crlf

        ' The menu's ItemClicked event, as a click on "Set Custom Value" raises it.
        GetType(ToolStrip).GetMethod("OnItemClicked", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(
            Main.ContextMenuStrip1, {New ToolStripItemClickedEventArgs(Main.SetCustomValue)})
        Dim dialog = TA_Mapper.My.MyProject.Forms.frmCustomvalue
        Assert.Equal("CRLF", dialog.txtTestName.Text)
        dialog.txtCustomValue.Text = "3.5"
        dialog.btnApply.PerformClick()

        Assert.True(crlf.Checked)
        Assert.Equal("Custom", crlf.SubItems(3).Text)
        Assert.Equal("3.5", crlf.SubItems(4).Text)
        Assert.Equal("6", Main.txtTempBuffer.Text)
        crlf.Checked = False
        Assert.Equal("2.5", Main.txtTempBuffer.Text)
    End Sub
End Class
