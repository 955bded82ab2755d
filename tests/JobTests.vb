Imports System.IO
Imports TA_Mapper

Public Class JobTests
    <Fact>
    Public Sub CheckingAnAttackAddsItsEffortAndUncheckingTakesItAway()
        LoadCatalogue()
        ' XSS is estimated at 2.5 hours, so the expected 4.5 leaves 2 for Authorisation, which is
        ' what remains once XSS is unticked below.
        Tick("XSS", "Authorisation")
        Assert.Equal("2.5", Row("XSS").SubItems(4).Text)
        Assert.Equal("Manual (Only)", Row("XSS").SubItems(5).Text)
        Assert.Equal("4.5", Main.txtTempBuffer.Text)

        ' Unticking blanks the effort and approach columns, 4 and 5, and takes the 2.5 back off
        ' the running total.
        Row("XSS").Checked = False
        Assert.Equal("", Row("XSS").SubItems(4).Text)
        Assert.Equal("", Row("XSS").SubItems(5).Text)
        Assert.Equal("2", Main.txtTempBuffer.Text)

        ' A total smaller than the effort taken away stops at 0.
        Estimate.SelectedAttacks = 1
        ' Subtracting Authorisation's 2 from the forced total of 1 would give -1, and the total
        ' shown is 0 instead.
        Row("Authorisation").Checked = False
        Assert.Equal("0", Main.txtTempBuffer.Text)
    End Sub

    <Fact>
    Public Sub EffortFollowsTheRuleOfEachTestType()
        ' The metrics are set directly here, with no catalogue loaded, so each expected effort
        ' follows from these numbers alone. T1's 2 fits (100 + 140) / 120, and T3's 1 fits the 60
        ' URLs beyond the 60 old ones at 60 an hour.
        Estimate.nGET = 100
        Estimate.nPOST = 140
        Estimate.nURL = 120
        Estimate.oURL = 60
        Estimate.nPrivfunc = 4
        Estimate.nRoles = 3
        Assert.Equal({2, 1, 1, 1, 0.6, 2, 0.1, 1, 2, 0, 0},
                     {Estimate.effort("T1"), Estimate.effort("T2"), Estimate.effort("T3"), Estimate.effort("T4"), Estimate.effort("T5"), Estimate.effort("T6"),
                      Estimate.effort("T7"), Estimate.effort("T8"), Estimate.effort("Default"), Estimate.effort("NA"), Estimate.effort("Custom")})
        ' No more URLs than the old ones: all of them count.
        Estimate.nURL = 30
        Assert.Equal(0.5, Estimate.effort("T3"))
        ' 1 / 120 rounds to two places.
        Estimate.nGET = 1
        Estimate.nPOST = 0
        Assert.Equal(0.01, Estimate.effort("T1"))
    End Sub

    <Fact>
    Public Sub FinalizeKeepsCategoriesAndCheckedAttacksOnly()
        LoadCatalogue()
        Tick("XSS")
        ' Finalise drops every unticked test row but keeps all category rows, even those with no
        ' ticked test. The ticked row must stay the same ListViewItem object, not a copy.
        Main.btnFinalise.PerformClick()
        Assert.Equal({"Authentication_Authorisation", "Session_Cookie", "InputValidation", ""},
                     (From item As ListViewItem In Main.ListView1.Items Select item.Text).ToArray())
        Assert.Same(Row("XSS"), Main.ListView1.Items(3))
    End Sub

    ''' <summary>Opens Optimise Effort on the ticked 2.5-hour XSS row, with no confirmation.</summary>
    Private Function OpenOptimise() As frmOptimise
        LoadCatalogue()
        Tick("Authorisation", "XSS")
        Main.ListView1.FocusedItem = Row("XSS")
        ' bConfirm is shared state, and with it false the dialog opens with chkConfirm cleared, as
        ' the first Optimise test checks.
        Common.bConfirm = False
        ' Button1 works on the focused row, here the ticked XSS at 2.5 hours.
        Main.Button1.PerformClick()
        Return TA_Mapper.My.MyProject.Forms.frmOptimise
    End Function

    <Fact>
    Public Sub AutomatedOnlyTakesEightyPercentOff()
        Dim optimise As frmOptimise = OpenOptimise()
        Assert.False(optimise.chkConfirm.Checked)
        optimise.rbAT.Checked = True
        Assert.Equal("80", optimise.cboReduce.Text)
        ' Automated only cuts 80%: 2.5 × (1 − 0.8) = 0.5.
        Assert.Equal("0.5", optimise.txtNewEffort.Text)

        optimise.btnApply.PerformClick()
        Assert.Equal({"0.5", "Automated (Only)", "oE = 2.5, Decrease in effort = 80%"},
                     {Row("XSS").SubItems(4).Text, Row("XSS").SubItems(5).Text, Row("XSS").SubItems(6).Text})
        ' The total swaps the row's 2.5 for 0.5: 4.5 − 2.5 + 0.5 = 2.5.
        Assert.Equal("2.5", Main.txtTempBuffer.Text)
        ' Unticking gives back the optimised effort, not the estimate.
        Row("XSS").Checked = False
        Assert.Equal("2", Main.txtTempBuffer.Text)
    End Sub

    <Fact>
    Public Sub AutomatedAndManualAddsTheApproachesPercentage()
        Dim optimise As frmOptimise = OpenOptimise()
        optimise.rbAMT.Checked = True
        optimise.cboTestApproach.SelectedIndex = 1
        Assert.Equal("10", optimise.cboAdd.Text)
        ' Approach index 1 adds 10%: 2.5 × 1.1 = 2.75, and the total becomes 2 + 2.75 = 4.75.
        Assert.Equal("2.75", optimise.txtNewEffort.Text)

        optimise.btnApply.PerformClick()
        Assert.Equal({"2.75", "Manual and Fully Automated (Sequential Activity)", "oE = 2.5, Increase in effort = 10%"},
                     {Row("XSS").SubItems(4).Text, Row("XSS").SubItems(5).Text, Row("XSS").SubItems(6).Text})
        Assert.Equal("4.75", Main.txtTempBuffer.Text)
    End Sub

    <Fact>
    Public Sub OptimiseWithoutAnEstimatedRowAsksForOneAndCloses()
        ' A freshly loaded list has no focused row.
        LoadCatalogue()
        Assert.Equal({"Information"}, Messages(AddressOf Main.Button1.PerformClick))

        Main.ListView1.FocusedItem = Row("XSS")
        ' A focused row that is not ticked, and so has no effort, also gets the Information
        ' message, and frmOptimise stays hidden.
        Assert.Equal({"Information"}, Messages(AddressOf Main.Button1.PerformClick))
        Assert.False(TA_Mapper.My.MyProject.Forms.frmOptimise.Visible)
    End Sub

    <Fact>
    Public Sub CalculateRoundsHalfToEvenAndEnablesTheReport()
        LoadCatalogue()
        Tick("Authorisation", "XSS")
        Main.btnCalculate.PerformClick()
        ' 4.5 rounds to 4, and 4 + 8 + 2 + 0 + 5 = 19.
        Assert.Equal("19", Main.txtTotalEfforts.Text)
        Assert.True(Main.btnGenReport.Enabled)

        ' With no rows at all the report stays disabled, even though the report, discussion and
        ' buffer hours would sum to 8 + 2 + 0 + 6 = 16.
        Main.ListView1.Items.Clear()
        Main.txtBuffer.Text = "6"
        Main.btnCalculate.PerformClick()
        Assert.False(Main.btnGenReport.Enabled)

        LoadCatalogue()
        Main.txtRptGen.Text = "0"
        Main.txtFindDiscuss.Text = "0"
        Main.txtBuffer.Text = "0"
        ' A loaded list with nothing ticked and every other hour at zero totals 0, and that also
        ' leaves the report disabled.
        Main.btnCalculate.PerformClick()
        Assert.Equal("0", Main.txtTotalEfforts.Text)
        Assert.False(Main.btnGenReport.Enabled)
    End Sub

    <Fact>
    Public Sub HtmlReportHoldsTheTotalsAndOneRowPerCheckedTest()
        LoadCatalogue()
        Tick("Authorisation", "XSS")
        Main.btnCalculate.PerformClick()
        Dim path As String = IO.Path.Combine(IO.Path.GetTempPath(), "Efforts-Report.html")

        ' Runs after Calculate, whose total of 19 and rounded test effort of 4 the page is
        ' expected to repeat.
        Reporting.HTMLReportGen(path)

        Dim page As String = File.ReadAllText(path)
        Assert.Contains("<b>Total Efforts Estimated:</b> 19 hours", page)
        Assert.Contains(">Vulnerability Test Effort</td>" & vbCrLf & "<td align=""center"">4</td>", page)
        Assert.Contains(">Authorisation</td>", page)
        Assert.Contains(">XSS</td>", page)
        ' CRLF was never ticked, so it gets no row, and the count of <TR> tags below fixes the
        ' table's size exactly.
        Assert.DoesNotContain(">CRLF</td>", page)
        Assert.Equal(10, page.Split({"<TR>"}, StringSplitOptions.None).Length - 1)
    End Sub
End Class
