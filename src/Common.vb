' Holds shared helpers for the forms: ApplyNew copies results from frmOptimise into a row of
' frmMain's list view, and GenerateConfig writes a fixed estimator configuration to config1.xml.
' ApplyNew reads the controls of frmOptimise directly, so its radio buttons and combo boxes must
' be set before the call; if neither radio button is checked, nothing changes. GenerateConfig
' takes no input and writes the same tree on every call, replacing any existing file.
Imports System.Xml

Module Common
    ''' <summary>
    ''' Module-level flag that starts True; as a Public member of a Module it is shared by every
    ''' form without qualification.
    ''' </summary>
    Public bConfirm As Boolean = True

    ''' <summary>
    ''' Copies the figures from frmOptimise into row index of frmMain.ListView1. Column 4 takes the
    ''' new effort, column 5 the approach, and column 6 the original estimate and percentage. The
    ''' row must already have at least seven subitems or the indexing throws.
    ''' </summary>
    Sub ApplyNew(ByVal index As Integer)
        ' The radio buttons choose the branch: rbAMT reports an increase taken from cboAdd, and
        ' rbAT reports a decrease taken from cboReduce. Both branches write the same new effort
        ' into column 4.
        If frmOptimise.rbAMT.Checked Then
            frmMain.ListView1.Items(index).SubItems(4).Text = frmOptimise.txtNewEffort.Text
            frmMain.ListView1.Items(index).SubItems(6).Text = "oE = " & frmOptimise.txtOriEstimated.Text & ", Increase in effort = " & frmOptimise.cboAdd.Text & "%"
            ' Only indexes 0 to 3 map to a label. Any other value, including -1 when nothing is
            ' selected, leaves column 5 with its previous text.
            Select Case frmOptimise.cboTestApproach.SelectedIndex
                Case 0
                    frmMain.ListView1.Items(index).SubItems(5).Text = "Manual and Fully Automated (Parallel Activity)"
                Case 1
                    frmMain.ListView1.Items(index).SubItems(5).Text = "Manual and Fully Automated (Sequential Activity)"
                Case 2
                    frmMain.ListView1.Items(index).SubItems(5).Text = "Manual and Partially Automated (Parallel Activity)"
                Case 3
                    frmMain.ListView1.Items(index).SubItems(5).Text = "Manual and Partially Automated (Sequential Activity)"
            End Select
        ElseIf frmOptimise.rbAT.Checked Then
            frmMain.ListView1.Items(index).SubItems(4).Text = frmOptimise.txtNewEffort.Text
            frmMain.ListView1.Items(index).SubItems(5).Text = "Automated (Only)"
            frmMain.ListView1.Items(index).SubItems(6).Text = "oE = " & frmOptimise.txtOriEstimated.Text & ", Decrease in effort = " & frmOptimise.cboReduce.Text & "%"
        End If
    End Sub

    ''' <summary>
    ''' Builds the document in one forward pass, so each WriteStartElement must be matched by a
    ''' WriteEndElement in reverse order: Estimator_Config, then the category groups, then one
    ''' element per test. Errors are caught and shown in a message box, not passed back, so the
    ''' caller cannot tell whether the file was written.
    ''' </summary>
    Public Sub GenerateConfig()
        Try
            ' Passing Nothing for the encoding gives UTF-8 output. The relative file name resolves
            ' against the process's current directory, and an existing file there is overwritten.
            Dim tWriter As New XmlTextWriter("config1.xml", Nothing)
            ' writes the xml declaration
            tWriter.WriteStartDocument()
            ' Open a element Estimator_Config
            tWriter.WriteStartElement("Estimator_Config")
            'Write Security_Tests Element
            tWriter.WriteStartElement("Security_Tests")
            'Write Authentication_Authorisation Element
            tWriter.WriteStartElement("Authentication_Authorisation")
            ' This overload takes (prefix, localName, namespace), so the element is named after
            ' the test ID, as in Test:TAA001 bound to urn:Security. A reader must find tests by
            ' their ID, not by an element called Test.
            tWriter.WriteStartElement("Test", "TAA001", "urn:Security")
            ' This overload takes (localName, namespace, value), so the attribute's name and its
            ' value are both the test name, qualified by urn:Security.
            tWriter.WriteAttributeString("Authentication", "urn:Security", "Authentication")
            ' All four children are written as text; min_effort and base_param become numbers only
            ' when a reader parses them.
            tWriter.WriteElementString("min_effort", "1")
            tWriter.WriteElementString("param", "0")
            tWriter.WriteElementString("base_param", "2")
            tWriter.WriteElementString("test_type", "M")
            tWriter.WriteEndElement() 'Ends Test
            tWriter.WriteStartElement("Test", "TAA002", "urn:Security")
            tWriter.WriteAttributeString("Authorisation", "urn:Security", "Authorisation")
            tWriter.WriteElementString("min_effort", "3")
            tWriter.WriteElementString("param", "0")
            tWriter.WriteElementString("base_param", "3")
            tWriter.WriteElementString("test_type", "M")
            tWriter.WriteEndElement() 'Ends Test
            tWriter.WriteStartElement("Test", "TAA003", "urn:Security")
            tWriter.WriteAttributeString("PrivilegeEscalation", "urn:Security", "PrivilegeEscalation")
            tWriter.WriteElementString("min_effort", "3")
            tWriter.WriteElementString("param", "0")
            tWriter.WriteElementString("base_param", "10")
            tWriter.WriteElementString("test_type", "M")
            tWriter.WriteEndElement() 'Ends Test
            tWriter.WriteEndElement() 'End Authentication_Authorisation
            'Write Session_Cookie Element
            tWriter.WriteStartElement("Session_Cookie")
            tWriter.WriteStartElement("Test", "TSC001", "urn:Security")
            tWriter.WriteAttributeString("SessionFixation", "urn:Security", "SessionFixation")
            tWriter.WriteElementString("min_effort", "2")
            tWriter.WriteElementString("param", "0")
            tWriter.WriteElementString("base_param", "4")
            tWriter.WriteElementString("test_type", "M")
            tWriter.WriteEndElement() 'Ends Test
            tWriter.WriteStartElement("Test", "TIV004", "urn:Security")
            tWriter.WriteAttributeString("Session_Cookie", "urn:Security", "Session_Cookie")
            tWriter.WriteElementString("min_effort", "2")
            tWriter.WriteElementString("param", "0")
            tWriter.WriteElementString("base_param", "4")
            tWriter.WriteElementString("test_type", "M")
            tWriter.WriteEndElement() 'Ends Test
            tWriter.WriteStartElement("Test", "TIV004", "urn:Security")
            tWriter.WriteAttributeString("Session_Cookie", "urn:Security", "Session_Cookie")
            tWriter.WriteElementString("min_effort", "2")
            tWriter.WriteElementString("param", "0")
            tWriter.WriteElementString("base_param", "4")
            tWriter.WriteElementString("test_type", "M")
            tWriter.WriteEndElement() 'Ends Test
            tWriter.WriteEndElement() 'End Session_Cookie
            'Write InputValidation Element
            tWriter.WriteStartElement("InputValidation")
            tWriter.WriteStartElement("Test", "S005", "urn:Security")
            tWriter.WriteAttributeString("XSS", "urn:Security", "XSS")
            tWriter.WriteElementString("min_effort", "1")
            tWriter.WriteElementString("param", "0")
            tWriter.WriteElementString("base_param", "10")
            tWriter.WriteElementString("test_type", "M")
            tWriter.WriteEndElement() 'Ends Test
            tWriter.WriteStartElement("Test", "S006", "urn:Security")
            tWriter.WriteAttributeString("SQL_Injection", "urn:Security", "SQL_Injection")
            tWriter.WriteElementString("min_effort", "3")
            tWriter.WriteElementString("param", "0")
            tWriter.WriteElementString("base_param", "6")
            tWriter.WriteElementString("test_type", "M")
            tWriter.WriteEndElement() 'Ends Test
            tWriter.WriteStartElement("Test", "S007", "urn:Security")
            tWriter.WriteAttributeString("CRLF", "urn:Security", "CRLF")
            tWriter.WriteElementString("min_effort", "3")
            tWriter.WriteElementString("param", "0")
            tWriter.WriteElementString("base_param", "6")
            tWriter.WriteElementString("test_type", "M")
            tWriter.WriteEndElement() 'Ends Test
            tWriter.WriteEndElement() 'End InputValidation
            ' Closing Security_Tests here makes Others its sibling directly under
            ' Estimator_Config, not a fourth security group.
            tWriter.WriteEndElement() 'End Security_Tests
            tWriter.WriteStartElement("Others")
            tWriter.WriteStartElement("Test", "OTH001", "urn:Security")
            tWriter.WriteAttributeString("Report_Generation", "urn:Security", "Report_Generation")
            tWriter.WriteElementString("min_effort", "2")
            tWriter.WriteElementString("param", "0")
            tWriter.WriteElementString("base_param", "4")
            tWriter.WriteElementString("test_type", "M")
            tWriter.WriteEndElement() 'Ends Test
            tWriter.WriteStartElement("Test", "OTH001", "urn:Security")
            tWriter.WriteAttributeString("Demo", "urn:Security", "Demo")
            tWriter.WriteElementString("min_effort", "2")
            tWriter.WriteElementString("param", "0")
            tWriter.WriteElementString("base_param", "4")
            tWriter.WriteElementString("test_type", "M")
            tWriter.WriteEndElement() 'Ends Test
            tWriter.WriteStartElement("Test", "OTH001", "urn:Security")
            tWriter.WriteAttributeString("Buffer", "urn:Security", "Buffer")
            tWriter.WriteElementString("min_effort", "2")
            tWriter.WriteElementString("param", "0")
            tWriter.WriteElementString("base_param", "4")
            tWriter.WriteElementString("test_type", "M")
            tWriter.WriteEndElement() 'Ends Test
            tWriter.WriteEndElement() 'End Others
            tWriter.WriteEndElement() 'Close Estimator_Config
            ' WriteEndDocument would also close any element left open. Flush and Close then push
            ' the buffered text to disk and release the file.
            tWriter.WriteEndDocument() ' Ends the document
            tWriter.Flush()
            tWriter.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
End Module
