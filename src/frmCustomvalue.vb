Public Class frmCustomvalue
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub frmCustomvalue_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' ListIndex is the row that frmMain typed Custom before it showed this dialog.
        txtTestName.Text = frmMain.ListView1.Items(ListIndex).SubItems(1).Text
        txtCustomValue.Text = frmMain.ListView1.Items(ListIndex).SubItems(4).Text
    End Sub

    Private Sub btnApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApply.Click
        Dim varOld, varNew As Double
        ' ListView1_ItemChecked reads column 4 back as a number when the row is unchecked.
        If Not (Double.TryParse(txtCustomValue.Text, varNew) AndAlso varNew >= 0) Then
            MessageBox.Show("Invalid value!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        Double.TryParse(frmMain.ListView1.Items(ListIndex).SubItems(4).Text, varOld)
        frmMain.ListView1.Items(ListIndex).SubItems(4).Text = varNew
        ' The row's old effort is swapped for the custom one in the running total.
        Estimate.SelectedAttacks -= varOld
        Estimate.SelectedAttacks += varNew
        frmMain.txtTempBuffer.Text = Estimate.SelectedAttacks
        Me.Close()
    End Sub
End Class
