' Shows every project unit from the application's current data set in a checked list box. The user
' picks units there. Units whose GUIDs are in the stored GUID list start checked. One constructor
' starts with an empty list and the other uses the caller's list. The form's Load event fills the
' list, Save rebuilds the GUID list and closes with OK, and Cancel closes with Cancel. Callers
' then read the checked rows through GetSelectedProjectUnitRows.
Namespace WinControls.ProjectUnit
Public Class ProjectUnit_Selector

    ''' <summary>
    ''' Decides which rows start checked during Load, and Save replaces it with a newly built list.
    ''' </summary>
    Private _ProjectUnitGuidList As List(Of Guid)

#Region "Classes"

    ''' <summary>
    ''' Wraps a row so the list box shows the unit name through ToString while keeping the whole row
    ''' for retrieval.
    ''' </summary>
    Private Class ProjectUnitListItem
        Private _ProjectUnitRow As PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINDataSet.ProjectUnitRow
        Public Sub New(ByVal ProjectUnitRow As PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINDataSet.ProjectUnitRow)
            _ProjectUnitRow = ProjectUnitRow
        End Sub
        Public ReadOnly Property ProjectUnitRow As PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINDataSet.ProjectUnitRow
            Get
                Return _ProjectUnitRow
            End Get
        End Property
        Public Overrides Function ToString() As String
            Return _ProjectUnitRow.ProjectUnit_Name.ToString
        End Function
    End Class

#End Region

#Region "Constructors"

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Try
            _ProjectUnitGuidList = New List(Of Guid)

        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInFormNew(ex, False)
        End Try

    End Sub
    ''' <summary>
    ''' Keeps a reference to the caller's list. If it is Nothing, Contains in FillProjectUnitList
    ''' throws and the logged exception leaves the list empty.
    ''' </summary>
    Public Sub New(ByVal ProjectUnitGuidList As List(Of Guid))

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Try
            _ProjectUnitGuidList = ProjectUnitGuidList

        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInFormNew(ex, False)
        End Try
    End Sub

#End Region

#Region "Event Handlers"

    Private Sub ProjectUnit_Selector_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            FillProjectUnitList()

        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInFormLoad(ex, False)
        End Try
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try
            ' A new list means the caller's constructor list is not altered. It gathers the GUID
            ' of every item in the list box, checked or not.
            _ProjectUnitGuidList = New List(Of Guid)
            For Each ProjectUnitListItem As ProjectUnitListItem In clbProjectUnits.Items
                _ProjectUnitGuidList.Add(ProjectUnitListItem.ProjectUnitRow.ProjectUnit_GUID)
            Next

            ' On a modally shown form, setting DialogResult closes it and returns OK from
            ' ShowDialog.
            DialogResult = Windows.Forms.DialogResult.OK

        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Try
            DialogResult = Windows.Forms.DialogResult.Cancel

        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

#End Region

#Region "Functions"

    Private Sub FillProjectUnitList()
        Try
            ' Adds each ProjectUnit row in table order. For example, with five rows and a list
            ' holding two of their GUIDs, five items appear and those two are checked.
            For Each pu As DataAccessModule.PELTALINDataAccess.PELTALINDataSet.ProjectUnitRow In My.Application.CurrentPELTALINDataInstance.DataSet.ProjectUnit
                If _ProjectUnitGuidList.Contains(pu.ProjectUnit_GUID) Then
                    clbProjectUnits.Items.Add(New ProjectUnitListItem(pu), True)
                Else
                    clbProjectUnits.Items.Add(New ProjectUnitListItem(pu), False)
                End If
            Next

        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Reads CheckedItems, so the result reflects the user's current ticks. If an exception occurs,
    ''' it is logged and the function returns Nothing.
    ''' </summary>
    Public Function GetSelectedProjectUnitRows() As List(Of DataAccessModule.PELTALINDataAccess.PELTALINDataSet.ProjectUnitRow)
        Dim PURowList As New List(Of DataAccessModule.PELTALINDataAccess.PELTALINDataSet.ProjectUnitRow)
        Try
            For Each ProjectUnitListItem As ProjectUnitListItem In clbProjectUnits.CheckedItems
                PURowList.Add(ProjectUnitListItem.ProjectUnitRow)
            Next
            Return PURowList

        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)

        End Try

    End Function

#End Region

End Class
End Namespace
