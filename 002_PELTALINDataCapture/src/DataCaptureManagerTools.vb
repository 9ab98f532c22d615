''' <summary>
''' Settings of the data capture manager shared by its trees.
''' </summary>
Public Module DataCaptureManagerTools

    ''' <summary>
    ''' How a sample event is labelled in the trees (My.Application.gbl_ViewPreference, kept in the
    ''' MONITORING_STATUS_VIEW setting as "0", "1" or "2" by ProjectManagementMaster's view menu).
    ''' </summary>
    Public Enum ViewPreference
        View_Period_By_Date = 0
        View_Period_By_Name = 1
        View_Both = 2
    End Enum

End Module
