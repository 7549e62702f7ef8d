''' <summary>
''' Holds one process matched by a scan as text, its ID and its start time in round-trip "o" format,
''' so that clsProcessesAllowed can compare times with CDate and pick the newest.
''' </summary>
Public Class clsProcessesFound
#Region "Declarations"
#Region "Variables"
    Private strID As String = ""
    Private strTime As String = ""
#End Region
#End Region

#Region "Properties"
    Property ID() As String
        Set(ByVal value As String)
            strID = value
        End Set
        Get
            Return strID
        End Get
    End Property
    Property Time() As String
        Set(ByVal value As String)
            strTime = value
        End Set
        Get
            Return strTime
        End Get
    End Property
#End Region
End Class
