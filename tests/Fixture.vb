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

    ''' <summary>
    ''' Runs action, closing each message box that it shows. Gives back their captions, and the
    ''' text of each error that reaches the program's error dialog.
    ''' </summary>
    Public Function Messages(ByVal action As Action) As List(Of String)
        Dim shown As New List(Of String)
        Dim failed As Threading.ThreadExceptionEventHandler = Sub(sender, e) shown.Add(e.Exception.Message)
        Dim closer As New Timer With {.Interval = 50}
        AddHandler closer.Tick, Sub()
                                    For Each box As Form In Application.OpenForms.Cast(Of Form)().ToArray()
                                        If box.GetType().Name = "MessageBoxForm" Then
                                            shown.Add(box.Text)
                                            box.Close()
                                        End If
                                    Next
                                End Sub
        AddHandler Application.ThreadException, failed
        closer.Start()
        Try
            action()
        Finally
            closer.Dispose()
            RemoveHandler Application.ThreadException, failed
        End Try
        Return shown
    End Function

    ''' <summary>The first row of the list whose attack name is name.</summary>
    Public Function Row(ByVal name As String) As ListViewItem
        For Each item As ListViewItem In Main.ListView1.Items
            If item.SubItems(1).Text = name Then Return item
        Next
        Return Nothing
    End Function
End Module
