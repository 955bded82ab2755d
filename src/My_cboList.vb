''' <summary>
''' Pairs a display name with an integer ID. ToString returns the name, so a list control that shows
''' items by ToString displays the name, while ItemData carries the ID.
''' </summary>
Public Class My_cboList
    Private sName As String = ""
    Private iID As Integer = 0

    Public Sub New()
    End Sub

    Public Sub New(ByVal Name As String, ByVal ID As Integer)
        sName = Name
        iID = ID
    End Sub

    Public Property Name() As String
        Get
            Name = sName
        End Get
        Set(ByVal value As String)
            sName = value
        End Set
    End Property

    Public Property ItemData() As Integer
        Get
            ItemData = iID
        End Get
        Set(ByVal value As Integer)
            iID = value
        End Set
    End Property

    Public Overrides Function ToString() As String
        ToString = sName
    End Function
End Class
