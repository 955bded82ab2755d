''' <summary>
''' Turns the Public counters into effort figures: callers set nURL, oURL, nGET, nPOST, nPrivfunc
''' and nRoles, then call effort with a test type code to get mandays rounded to two decimal places.
''' </summary>
Friend Module Estimate
    Public Const bT1 As Integer = 120
    Public Const bT3 As Integer = 60
    Public Const bT6 As Integer = 6
    Public nURL As Integer
    Public oURL As Integer
    Public nGET As Integer
    Public nPOST As Integer
    Public nPrivfunc As Integer
    Public nRoles As Integer
    Public ListIndex As Integer
    Public SelectedAttacks As Double = 0
    'This function accept Test Additional Details as input and output the estimated effort in unit of manday to perform this test
    Public Function effort(ByVal TestType As String) As Double
        ' In VB, Integer / Integer gives a Double, so nothing is truncated. For example, nGET 60
        ' and nPOST 180 give 2 for T1 and 0.6 for T5. Unlisted codes return 0.
        Select Case TestType
            Case "T1"
                effort = (nGET + nPOST) / bT1
            Case "T2"
                effort = 1
            Case "T3"
                If nURL > oURL Then
                    effort = (nURL - oURL) / bT3
                Else
                    effort = (nURL) / bT3
                End If
            Case "T4"
                effort = 1
            Case "T5"
                effort = ((nGET + nPOST) / bT1) * 0.3
            Case "T6"
                effort = (nPrivfunc * nRoles) / bT6
            Case "T7"
                effort = 0.1
            Case "T8"
                effort = 1
            Case "Default"
                effort = 2
            Case "NA"
                effort = 0
        End Select
        effort = Math.Round(effort, 2)
    End Function
End Module
