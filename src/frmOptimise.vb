' Lets the user derive a new effort for the row focused in frmMain.ListView1 and write it back.
' Load copies that row's estimate into txtOriEstimated. Choosing rbAT enables a percentage
' reduction in cboReduce, while choosing rbAMT enables cboTestApproach, whose choice presets a
' percentage increase in cboAdd. The change handlers of both percentage boxes recompute
' txtNewEffort from the original, rounded to two decimals. btnApply calls ApplyNew for the focused
' row and shifts the total Estimate.SelectedAttacks by the difference, asking first when bConfirm,
' mirrored by chkConfirm, is set.
Option Strict Off
Option Explicit On

Public Class frmOptimise
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub frmOptimise_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Both values come from the focused row of frmMain.ListView1: column 1 holds the test name
        ' and column 4 the estimated effort. With no row focused, or no effort, the dialog closes.
        If frmMain.ListView1.FocusedItem IsNot Nothing Then
            txtTestName.Text = frmMain.ListView1.Items(frmMain.ListView1.FocusedItem.Index()).SubItems(1).Text
            txtOriEstimated.Text = frmMain.ListView1.Items(frmMain.ListView1.FocusedItem.Index()).SubItems(4).Text
        End If
        If Trim(txtOriEstimated.Text) = "" Then
            ' Leaving here skips the default setup below.
            Me.Close()
            MessageBox.Show("Select item first!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        cboTestApproach.Enabled = False
        cboTestApproach.Text = "<Select test approach>"
        ' Setting these indexes fires the SelectedIndexChanged handlers, which may already fill
        ' txtNewEffort from the item at index 0.
        cboAdd.SelectedIndex = 0
        cboReduce.SelectedIndex = 0
        ' Restores the checkbox from the flag kept outside this form; setting Checked fires
        ' chkConfirm_CheckedChanged, which writes the same value back.
        If bConfirm = False Then
            chkConfirm.Checked = False
        Else
            chkConfirm.Checked = True
        End If
    End Sub
    Private Sub cboTestApproach_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTestApproach.SelectedIndexChanged
        ' Each approach maps to a preset index in cboAdd, and the change of index recomputes the
        ' new effort; any other index, such as -1 when nothing is selected, disables cboAdd.
        Select Case cboTestApproach.SelectedIndex
            Case 0
                cboAdd.Enabled = True
                cboAdd.SelectedIndex = 0
            Case 1
                cboAdd.Enabled = True
                cboAdd.SelectedIndex = 2
            Case 2
                cboAdd.Enabled = True
                cboAdd.SelectedIndex = 3
            Case 3
                cboAdd.Enabled = True
                cboAdd.SelectedIndex = 4
            Case Else
                cboAdd.Enabled = False
                cboAdd.SelectedIndex = 0
        End Select
    End Sub

    Private Sub cboTestApproach_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTestApproach.TextChanged
        ' Clearing the text snaps the choice back to the first approach, so the increase box never
        ' stays without a preset.
        If cboTestApproach.Text = "" Then
            cboTestApproach.SelectedIndex = 0
        End If
    End Sub
    Private Sub rbAT_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbAT.CheckedChanged
        If rbAT.Checked = True Then
            On Error Resume Next
            ' Reduction needs an estimate of at least 1.25 hours; 1.0 is refused and 2.0 is
            ' accepted.
            If CDbl(txtOriEstimated.Text) >= 1.25 Then
                cboReduce.Enabled = True
                cboReduce.SelectedIndex = 8
            Else
                ' Unchecking fires this handler again, and its Else branch disables cboReduce and
                ' resets it to index 0.
                rbAT.Checked = False
                MessageBox.Show("Optimisation not allowed for effort < 1.25 hour!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Else
            cboReduce.Enabled = False
            cboReduce.SelectedIndex = 0
        End If
    End Sub

    Private Sub rbAMT_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbAMT.CheckedChanged
        If rbAMT.Checked = True Then
            cboTestApproach.Enabled = True
            cboTestApproach.Text = "<Select test approach>"
        Else
            cboTestApproach.Enabled = False
            cboAdd.SelectedIndex = 0
            cboAdd.Enabled = False
        End If
    End Sub
    Private Sub cboReduce_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboReduce.SelectedIndexChanged
        Dim varCurrent, varNew, varReduce As Double
        varCurrent = CDbl(txtOriEstimated.Text)
        ' Reduces only estimates above 1; for example 2 with 25 gives 2 - 2 * 25 / 100 = 1.5.
        If varCurrent > 1 And cboReduce.Text <> "" Then
            varReduce = CDbl(cboReduce.Text)
            varNew = Math.Round(varCurrent - varCurrent * varReduce / 100, 2)
            txtNewEffort.Text = varNew
        End If
    End Sub
    Private Sub cboReduce_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboReduce.TextChanged
        Dim varCurrent, varNew, varReduce As Double
        varCurrent = CDbl(txtOriEstimated.Text)
        On Error Resume Next
        ' Accepts an empty box while typing, or a number from 0 to 100; resetting to "0" re-enters
        ' this handler with a valid value.
        If cboReduce.Text = "" OrElse IsNumeric(cboReduce.Text) AndAlso CDbl(cboReduce.Text) >= 0 AndAlso CDbl(cboReduce.Text) <= 100 Then
            If varCurrent > 1 And cboReduce.Text <> "" Then
                varReduce = CDbl(cboReduce.Text)
                varNew = Math.Round(varCurrent - varCurrent * (varReduce / 100), 2)
                txtNewEffort.Text = varNew
            End If
        Else
            MessageBox.Show("Invalid value!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            cboReduce.Text = "0"
            Exit Sub
        End If
    End Sub

    Private Sub cboAdd_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboAdd.SelectedIndexChanged
        Dim varCurrent, varNew, varAdd As Double
        varCurrent = CDbl(txtOriEstimated.Text)
        ' Percentages below 1 leave txtNewEffort as it was here; for example 4 with 10 gives 4 + 4
        ' * 10 / 100 = 4.4.
        If CDbl(cboAdd.Text) >= 1 And cboAdd.Text <> "" Then
            varAdd = CDbl(cboAdd.Text)
            varNew = Math.Round(varCurrent + varCurrent * varAdd / 100, 2)
            txtNewEffort.Text = varNew
        End If
    End Sub
    Private Sub cboAdd_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboAdd.TextChanged
        Dim varCurrent, varNew, varAdd As Double
        ' Without a loaded estimate there is nothing to scale, and CDbl of empty text cannot give
        ' a number.
        If txtOriEstimated.Text = "" Then
            Exit Sub
        End If
        varCurrent = CDbl(txtOriEstimated.Text)
        On Error Resume Next
        ' Entries must fall between 0 and 100 percent, or the box is empty while one is typed.
        ' Anything else is reset to "0", which re-enters this handler with a valid value.
        If cboAdd.Text = "" OrElse IsNumeric(cboAdd.Text) AndAlso CDbl(cboAdd.Text) >= 0 AndAlso CDbl(cboAdd.Text) <= 100 Then
            varAdd = CDbl(cboAdd.Text)
            varNew = Math.Round(varCurrent + varCurrent * (varAdd / 100), 2)
            txtNewEffort.Text = varNew
        Else
            MessageBox.Show("Invalid value!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            cboAdd.Text = "0"
            Exit Sub
        End If
    End Sub
    Private Sub btnApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApply.Click
        ' Both branches do the same work; the flag only decides whether the user must confirm
        ' first, and Cancel leaves the dialog open with nothing changed.
        If bConfirm = True Then 'Alert before overwrite original estimated effort
            If MessageBox.Show("You are going to overwrite original estimate! Click OK to confirm or click Cancel", "Apply New Effort", _
            MessageBoxButtons.OKCancel, MessageBoxIcon.Information) = Windows.Forms.DialogResult.OK Then
                ApplyNew(frmMain.ListView1.FocusedItem.Index)
                ' Moves the total by the difference between old and new effort; a total of 10 with
                ' 2 replaced by 1.5 becomes 9.5, which is then mirrored into
                ' frmMain.txtTempBuffer.
                Estimate.SelectedAttacks -= Double.Parse(txtOriEstimated.Text)
                Estimate.SelectedAttacks += Double.Parse(txtNewEffort.Text)
                frmMain.txtTempBuffer.Text = Estimate.SelectedAttacks
                Me.Close()
            Else
                Exit Sub
            End If
        Else
            ApplyNew(frmMain.ListView1.FocusedItem.Index)
            Estimate.SelectedAttacks -= Double.Parse(txtOriEstimated.Text)
            Estimate.SelectedAttacks += Double.Parse(txtNewEffort.Text)
            frmMain.txtTempBuffer.Text = Estimate.SelectedAttacks
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Load reads bConfirm back into this checkbox, and btnApply reads it to decide whether to
    ''' prompt before overwriting.
    ''' </summary>
    Private Sub chkConfirm_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkConfirm.CheckedChanged
        If chkConfirm.Checked = False Then
            bConfirm = False
        Else
            bConfirm = True
        End If
    End Sub
End Class
