''' <summary>
''' The program's default form instances are shared, so every test starts from a freshly loaded
''' catalogue on the one frmMain.
''' </summary>
Module Fixture
    Public ReadOnly Property Main() As TA_Mapper.frmMain
        Get
            Return TA_Mapper.My.MyProject.Forms.frmMain
        End Get
    End Property

    ''' <summary>The TAM-Config.xls that ships beside the program.</summary>
    Public ReadOnly Workbook As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "TAM-Config.xls")

    ''' <summary>What Load Items does for the catalogue on sheet vulcat.</summary>
    Public Sub LoadCatalogue(Optional ByVal vulcat As String = "CS-VCat")
        Main.Show()
        Main.ListView1.Items.Clear()
        TA_Mapper.Estimate.SelectedAttacks = 0
        Main.txtTempBuffer.Text = "0"
        Main.txtRptGen.Text = "8"
        Main.txtFindDiscuss.Text = "2"
        Main.txtMisc.Text = "0"
        Main.txtBuffer.Text = "5"
        Main.CreateAttackXML(Workbook, "CS-VCat")
        Main.LoadExcel(Workbook, vulcat)
    End Sub

    ''' <summary>Ticks the rows named, as a click on each check box does.</summary>
    Public Sub Tick(ByVal ParamArray names() As String)
        For Each name As String In names
            Row(name).Checked = True
        Next
    End Sub

    ''' <summary>The first row of the list whose attack name is name.</summary>
    Public Function Row(ByVal name As String) As ListViewItem
        For Each item As ListViewItem In Main.ListView1.Items
            If item.SubItems(1).Text = name Then Return item
        Next
        Return Nothing
    End Function
End Module
