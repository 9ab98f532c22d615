Imports System.Configuration
Imports System.IO
Imports PELTALIN.DataAccessModule
Imports PELTALIN.DataAccessModule.PELTALINDataAccess
Imports PELTALIN.DataCapture.WinControls.RegistrationUnit
Imports PELTALIN.ErrorModule

Namespace My

    ''' <summary>
    ''' The program-wide state the code reads as My.Application.*, and the start-up sequence that
    ''' fills it: the database of the edition named by the DbType app setting, the administrative
    ''' unit, its data instance and the user's preferences. The main window opens after it.
    ''' </summary>
    ''' <remarks>
    ''' My.Application is one object per thread, so the state is kept in shared members that every
    ''' thread sees alike.
    ''' </remarks>
    Partial Friend Class MyApplication

        Public Shared Property CurrentPELTALINDataInstance As IDataInstance

        Shared Sub New()
            ' Each save a builder completes is recorded as the database's last modification.
            PELTALIN.ClassLibrary.WinControls.AbstractBuilderControl.AfterSave = Sub() CurrentPELTALINDataInstance.UpdateLastModified()
        End Sub
        Public Shared Property InstanceType As DatabaseInstanceType = DatabaseInstanceType.SQLCE
        Public Shared Property gbl_SqlDatabaseInfoObject As IDatabaseInfoObject
        Public Shared Property gbl_RegistrationUnitRow As PELTALINDataSet.RegistrationUnitRow
        Public Shared Property gbl_RegistrationUnitGUID As Guid
        Public Shared Property gbl_UserAccessLevel As PELTALIN.Utilities.UserAccessLevel = PELTALIN.Utilities.UserAccessLevel.None
        Public Shared Property gbl_AuditingEnabled As Boolean
        Public Shared Property gbl_CurrentSolutionName As String = "PELTALIN"
        ''' <summary>
        ''' How sample events are labelled: 0 by date, 1 by monitoring status, 2 by both.
        ''' </summary>
        Public Shared Property gbl_ViewPreference As Integer
        Public Shared Property gbl_ShowAllMonitoringStatuses As Boolean
        Public Shared Property gbl_SavedQueriesFolder As String
        Public Shared Property gbl_UndefinedLifeFormGUID As Guid

        ''' <summary>
        ''' The data type of the attributes that hold a local species (the attribute controls use
        ''' the same GUID).
        ''' </summary>
        Public ReadOnly Property gbl_SpeciesMethodAttDataTypeGUID As Guid
            Get
                Return New Guid("80859F74-8B8D-4D47-9110-BF154E06F5F1")
            End Get
        End Property

        ''' <summary>
        ''' The schema version of the project databases this program opens (the one new local files get).
        ''' </summary>
        Public ReadOnly Property gbl_SchemaVersion As String
            Get
                Return SqlCeTools.SchemaVersion
            End Get
        End Property

        Public ReadOnly Property gbl_ApplicationVersion As String
            Get
                Return Info.Version.ToString()
            End Get
        End Property

        ''' <summary>
        ''' Brings rows freshly loaded from the database into the current data instance's dataset.
        ''' </summary>
        Public Shared Sub MergeDataInstance(ByVal newDataSet As DataSet)
            Try
                CurrentPELTALINDataInstance.DataSet.Merge(newDataSet, False)
            Catch ex As Exception
                ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub

        Private Sub MyApplication_Startup(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) Handles Me.Startup
            If Not OpenProjectDatabase() Then e.Cancel = True
        End Sub

        ''' <summary>
        ''' The start-up sequence, also run to open another project database. Returns False when the
        ''' user cancels a step; the state held before is then kept.
        ''' </summary>
        Public Shared Function OpenProjectDatabase() As Boolean
            Dim previousInstance As IDataInstance = CurrentPELTALINDataInstance
            Dim previousInfo As IDatabaseInfoObject = gbl_SqlDatabaseInfoObject
            Dim previousLevel As PELTALIN.Utilities.UserAccessLevel = gbl_UserAccessLevel
            Try
                Dim info As IDatabaseInfoObject = SelectDatabase()
                If info IsNot Nothing Then
                    gbl_SqlDatabaseInfoObject = info
                    gbl_UserAccessLevel = Permissions.gbl_CheckPermissions(info)
                    ' The administrative units are listed, created and imported through an instance
                    ' that holds no unit's data yet.
                    CurrentPELTALINDataInstance = DataInstanceFactory.GetFactory(InstanceType).CreateNew(info, Nothing, False)
                    Dim registrationUnitRow As PELTALINDataSet.RegistrationUnitRow = SelectRegistrationUnit(info)
                    If registrationUnitRow IsNot Nothing Then
                        LoadRegistrationUnit(info, registrationUnitRow)
                        Return True
                    End If
                End If
            Catch ex As Exception
                ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
            CurrentPELTALINDataInstance = previousInstance
            gbl_SqlDatabaseInfoObject = previousInfo
            gbl_UserAccessLevel = previousLevel
            Return False
        End Function

        ''' <summary>
        ''' The database to work on. SQLServer and SQLMT name a server database in the program's
        ''' settings; SQLCE, the default, lets the user create or open a local project file.
        ''' </summary>
        Private Shared Function SelectDatabase() As IDatabaseInfoObject
            Dim dbType As String = ConfigurationManager.AppSettings("DbType")
            If dbType = "SQLServer" OrElse dbType = "SQLMT" Then
                ' The database row the info objects are made from, as the server lists it.
                Dim databases As New DataTable
                For Each columnName As String In New String() {"name", "db_size", "owner", "created", "status", "compatibility_level"}
                    databases.Columns.Add(columnName)
                Next
                Dim databaseRow As DataRow = databases.Rows.Add(ConfigurationManager.AppSettings("SqlDatabaseName"))
                Dim connectionString As String = ConfigurationManager.AppSettings("SqlConnectionString")
                If dbType = "SQLMT" Then
                    InstanceType = DatabaseInstanceType.SQLServerManyTables
                    gbl_CurrentSolutionName = "PELTALIN SQL MT"
                    Return New SqlMtDatabaseInfoObject(databaseRow, connectionString)
                End If
                InstanceType = DatabaseInstanceType.SQLServer
                gbl_CurrentSolutionName = "PELTALIN"
                Return New SqlDatabaseInfoObject(databaseRow, connectionString)
            End If

            InstanceType = DatabaseInstanceType.SQLCE
            gbl_CurrentSolutionName = "PELTALIN Lite"
            ' A first start, with no recent project files yet, offers to create one.
            Dim recentFiles As String = Path.Combine(Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "PELTALIN"), "mru.txt")
            Dim projectType As CEDatabaseSelect.OpenProjectType = CEDatabaseSelect.OpenProjectType.CreateNew
            If File.Exists(recentFiles) AndAlso File.ReadAllText(recentFiles).Trim <> "" Then projectType = CEDatabaseSelect.OpenProjectType.Existing
            Using databaseSelect As New CEDatabaseSelect(SqlCeTools.SchemaModuleName, SqlCeTools.SchemaVersion, projectType)
                If databaseSelect.ShowDialog() = DialogResult.OK Then Return databaseSelect.SelectedDatabaseInformation
            End Using
            Return Nothing
        End Function

        ''' <summary>
        ''' The administrative unit the user chooses (or creates) in the database, Nothing on cancel.
        ''' </summary>
        Private Shared Function SelectRegistrationUnit(ByVal info As IDatabaseInfoObject) As PELTALINDataSet.RegistrationUnitRow
            Dim units As PELTALINDataSet = CurrentPELTALINDataInstance.DataSet
            CurrentPELTALINDataInstance.FillRegistrationUnitTable(units.RegistrationUnit)
            Using selector As New RegistrationUnit_Selector(units, info.ConnectionString)
                If selector.ShowDialog() = DialogResult.OK Then Return selector.RegistrationUnitRow
            End Using
            Return Nothing
        End Function

        ''' <summary>
        ''' Loads the unit's data and the preferences kept in the database's Settings table.
        ''' </summary>
        Private Shared Sub LoadRegistrationUnit(ByVal info As IDatabaseInfoObject, ByVal registrationUnitRow As PELTALINDataSet.RegistrationUnitRow)
            gbl_RegistrationUnitRow = registrationUnitRow
            gbl_RegistrationUnitGUID = registrationUnitRow.RegistrationUnit_GUID
            gbl_AuditingEnabled = info.AuditingEnabled.GetValueOrDefault(False)
            CurrentPELTALINDataInstance = DataInstanceFactory.GetFactory(InstanceType).CreateNew(info, registrationUnitRow, True)

            gbl_ViewPreference = CInt(Val(ReadSetting("MONITORING_STATUS_VIEW", "0")))
            gbl_ShowAllMonitoringStatuses = (ReadSetting("SHOW_ALL_MONITORING_STATUSES", "FALSE").ToUpper = "TRUE")
            gbl_SavedQueriesFolder = ReadSetting("SAVED_QUERIES_FOLDER", Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "PELTALIN" & Path.DirectorySeparatorChar & "SavedQueries"))

            Dim undefinedLifeForm() As DataRow = CurrentPELTALINDataInstance.DataSet.LU_LifeForm.Select("LU_LifeForm_Name = 'Undefined'")
            If undefinedLifeForm.Length > 0 Then
                gbl_UndefinedLifeFormGUID = CType(undefinedLifeForm(0), PELTALINDataSet.LU_LifeFormRow).LU_LifeForm_GUID
            Else
                gbl_UndefinedLifeFormGUID = Guid.Empty
            End If
        End Sub

        ''' <summary>
        ''' The val1 of the program-wide setting key1 (key2 and key3 empty), or defaultValue.
        ''' </summary>
        Private Shared Function ReadSetting(ByVal key1 As String, ByVal defaultValue As String) As String
            For Each row As DataRow In CurrentPELTALINDataInstance.DataSet.Settings.Select("key1 = '" & key1 & "' AND key2 IS NULL AND key3 IS NULL")
                If Not row.IsNull("val1") AndAlso row("val1").ToString.Trim <> "" Then Return row("val1").ToString.Trim
            Next
            Return defaultValue
        End Function

    End Class

End Namespace
