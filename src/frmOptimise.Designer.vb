<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOptimise
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.txtTestName = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cboReduce = New System.Windows.Forms.ComboBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtNewEffort = New System.Windows.Forms.TextBox()
        Me.txtOriEstimated = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.rbAT = New System.Windows.Forms.RadioButton()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.rbAMT = New System.Windows.Forms.RadioButton()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cboAdd = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cboTestApproach = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnApply = New System.Windows.Forms.Button()
        Me.chkConfirm = New System.Windows.Forms.CheckBox()
        Me.GroupBox1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(308, 243)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(93, 23)
        Me.btnClose.TabIndex = 0
        Me.btnClose.Text = "&Cancel"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'txtTestName
        '
        Me.txtTestName.Location = New System.Drawing.Point(49, 12)
        Me.txtTestName.Name = "txtTestName"
        Me.txtTestName.Size = New System.Drawing.Size(352, 20)
        Me.txtTestName.TabIndex = 11
        '
        'GroupBox1
        '
        Me.GroupBox1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.GroupBox1.Controls.Add(Me.cboReduce)
        Me.GroupBox1.Controls.Add(Me.Panel1)
        Me.GroupBox1.Controls.Add(Me.rbAT)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.rbAMT)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.cboAdd)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.cboTestApproach)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 35)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(395, 202)
        Me.GroupBox1.TabIndex = 13
        Me.GroupBox1.TabStop = False
        '
        'cboReduce
        '
        Me.cboReduce.Enabled = False
        Me.cboReduce.FormattingEnabled = True
        Me.cboReduce.Items.AddRange(New Object() {"0", "10", "20", "30", "40", "50", "60", "70", "80"})
        Me.cboReduce.Location = New System.Drawing.Point(138, 101)
        Me.cboReduce.Name = "cboReduce"
        Me.cboReduce.Size = New System.Drawing.Size(41, 21)
        Me.cboReduce.TabIndex = 47
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.txtNewEffort)
        Me.Panel1.Controls.Add(Me.txtOriEstimated)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Location = New System.Drawing.Point(186, 133)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(202, 56)
        Me.Panel1.TabIndex = 46
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(8, 33)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(83, 13)
        Me.Label7.TabIndex = 44
        Me.Label7.Text = "New Effort (eN):"
        '
        'txtNewEffort
        '
        Me.txtNewEffort.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.txtNewEffort.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNewEffort.Location = New System.Drawing.Point(156, 30)
        Me.txtNewEffort.Name = "txtNewEffort"
        Me.txtNewEffort.ReadOnly = True
        Me.txtNewEffort.Size = New System.Drawing.Size(41, 20)
        Me.txtNewEffort.TabIndex = 45
        '
        'txtOriEstimated
        '
        Me.txtOriEstimated.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.txtOriEstimated.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtOriEstimated.Location = New System.Drawing.Point(156, 4)
        Me.txtOriEstimated.Name = "txtOriEstimated"
        Me.txtOriEstimated.ReadOnly = True
        Me.txtOriEstimated.Size = New System.Drawing.Size(41, 20)
        Me.txtOriEstimated.TabIndex = 43
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(8, 7)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(144, 13)
        Me.Label4.TabIndex = 42
        Me.Label4.Text = "Original Estimated Effort (oE):"
        '
        'rbAT
        '
        Me.rbAT.AutoSize = True
        Me.rbAT.Location = New System.Drawing.Point(7, 75)
        Me.rbAT.Name = "rbAT"
        Me.rbAT.Size = New System.Drawing.Size(130, 17)
        Me.rbAT.TabIndex = 16
        Me.rbAT.TabStop = True
        Me.rbAT.Text = "Automated Test (Only)"
        Me.rbAT.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(185, 104)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(100, 13)
        Me.Label6.TabIndex = 39
        Me.Label6.Text = "% decrease in effort"
        '
        'rbAMT
        '
        Me.rbAMT.AutoSize = True
        Me.rbAMT.Location = New System.Drawing.Point(7, 17)
        Me.rbAMT.Name = "rbAMT"
        Me.rbAMT.Size = New System.Drawing.Size(184, 17)
        Me.rbAMT.TabIndex = 15
        Me.rbAMT.TabStop = True
        Me.rbAMT.Text = "Both Automated and Manual Test"
        Me.rbAMT.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(185, 46)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(96, 13)
        Me.Label5.TabIndex = 37
        Me.Label5.Text = "% increase in effort"
        '
        'cboAdd
        '
        Me.cboAdd.Enabled = False
        Me.cboAdd.FormattingEnabled = True
        Me.cboAdd.Items.AddRange(New Object() {"0", "5", "10", "15", "20", "25", "30", "35", "40", "45", "50"})
        Me.cboAdd.Location = New System.Drawing.Point(138, 43)
        Me.cboAdd.Name = "cboAdd"
        Me.cboAdd.Size = New System.Drawing.Size(41, 21)
        Me.cboAdd.TabIndex = 38
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(27, 104)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(105, 13)
        Me.Label3.TabIndex = 33
        Me.Label3.Text = "Effort Reduced (eR):"
        '
        'cboTestApproach
        '
        Me.cboTestApproach.Items.AddRange(New Object() {"Fully Automated (Parallel Activity)", "Fully Automated (Sequential Activity)", "Partially Automated (Parallel Activity)", "Partially Automated (Sequential Activity)"})
        Me.cboTestApproach.Location = New System.Drawing.Point(197, 16)
        Me.cboTestApproach.Name = "cboTestApproach"
        Me.cboTestApproach.Size = New System.Drawing.Size(192, 21)
        Me.cboTestApproach.TabIndex = 6
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(27, 46)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(91, 13)
        Me.Label2.TabIndex = 31
        Me.Label2.Text = "Effort Added (eA):"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(31, 13)
        Me.Label1.TabIndex = 14
        Me.Label1.Text = "Test:"
        '
        'btnApply
        '
        Me.btnApply.Location = New System.Drawing.Point(227, 243)
        Me.btnApply.Name = "btnApply"
        Me.btnApply.Size = New System.Drawing.Size(75, 23)
        Me.btnApply.TabIndex = 15
        Me.btnApply.Text = "&Apply"
        Me.btnApply.UseVisualStyleBackColor = True
        '
        'chkConfirm
        '
        Me.chkConfirm.AutoSize = True
        Me.chkConfirm.Location = New System.Drawing.Point(12, 248)
        Me.chkConfirm.Name = "chkConfirm"
        Me.chkConfirm.Size = New System.Drawing.Size(203, 17)
        Me.chkConfirm.TabIndex = 16
        Me.chkConfirm.Text = "Confirm before overwrite original effort"
        Me.chkConfirm.UseVisualStyleBackColor = True
        '
        'frmOptimise
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(414, 275)
        Me.Controls.Add(Me.chkConfirm)
        Me.Controls.Add(Me.btnApply)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.txtTestName)
        Me.Controls.Add(Me.btnClose)
        Me.Name = "frmOptimise"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Advance Effort Optimisation"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents txtTestName As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cboTestApproach As System.Windows.Forms.ComboBox
    Friend WithEvents rbAT As System.Windows.Forms.RadioButton
    Friend WithEvents rbAMT As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnApply As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cboAdd As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtNewEffort As System.Windows.Forms.TextBox
    Friend WithEvents txtOriEstimated As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents cboReduce As System.Windows.Forms.ComboBox
    Friend WithEvents chkConfirm As System.Windows.Forms.CheckBox
End Class
