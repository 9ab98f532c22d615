' Runs a dialog that lets the user either create a new SQL Server Compact database file or pick an
' existing one from a most-recently-used list or a file browser, then checks that file before
' closing with OK. The constructor calls Init, which sets the new/existing mode and fills the list
' view from an MRU text file kept under the user's application-data folder. The OK button or a
' double-click stores the chosen path in _DatabaseFile through OpenNewProject or
' OpenExistingDatabase. VerifyDatabase then reads that path through SelectedDatabaseInformation
' and tests the connection, module name and schema version. It can offer to patch an older schema,
' records the file in the MRU list and compacts it.
Imports PELTALIN.Utilities
Imports System.Data.SqlServerCe
Imports System.IO

''' <summary>
''' Select a sql server compact edition database
''' </summary>
Public Class CEDatabaseSelect

#Region " Variables "
    ''' <summary>
    ''' Matched with the Like operator in VerifyDatabase, so wildcard characters in this value act
    ''' as a pattern.
    ''' </summary>
    Private _ModuleName As String ' should match the projects module name
    Private _DatabaseVersion As String ' should match the projects database version
    ''' <summary>
    ''' Written by OpenNewProject and OpenExistingDatabase; every read of
    ''' SelectedDatabaseInformation builds a new info object from whatever path is held here.
    ''' </summary>
    Private _DatabaseFile As String ' name of db file
    Private _IntegratedSecurity As Boolean = False
    ''' <summary>
    ''' Becomes True only when PatchDatabase reports more than zero patches, and nothing in this
    ''' class sets it back to False.
    ''' </summary>
    Private _PatchesApplied As Boolean = False
	'are they a dbadmin to set the folder on the dbinstance
	Private isDbAdmin As Boolean = False
    Private isBusy As Boolean = False
    Private wasMouseClick As Boolean = False
    Private Const NEW_TITLE As String = "Create a new database:"
    Private Const OPEN_TITLE As String = "Select a database to open:"

    ''' <summary>
    ''' Set True by OpenExistingDatabase as soon as a path is chosen, and by OpenNewProject when
    ''' CreateDatabase succeeds, so it does not report the outcome of VerifyDatabase.
    ''' </summary>
    Private _success As Boolean = False
    ''' <summary>
    ''' Sentinel entry compared with the selected item to tell the browse option apart from MRU
    ''' entries.
    ''' </summary>
    Private lviMoreFiles As ListViewItem
    Private mruListView As MruListView
    Private _projectType As OpenProjectType
#End Region

#Region "Constructors"
    ''' <summary>
    ''' Constructor
    ''' </summary>
    Public Sub New(ByVal ModuleName As String, ByVal DatabaseVersion As String, type As OpenProjectType)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        With Me

            ' Add any initialization after the InitializeComponent() call.
            Try
                ' Init runs before the module name and version are stored, and any exception is
                ' logged rather than thrown, so the form is still constructed.
                .Init(type)
                ._ModuleName = ModuleName
                ._DatabaseVersion = DatabaseVersion
            Catch ex As Exception
                PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFormNew(ex, False)
            End Try
        End With
    End Sub

#End Region

#Region "Initialization"
    Private Sub Init(type As OpenProjectType)
        ' Setting the mode first means the selection clearing done by the ProjectType setter
        ' happens while the list is still empty.
        SetProjectType(type)
        lviMoreFiles = New ListViewItem("More Files...")
        listView1.Items.Clear()
        listView1.Items.Add(lviMoreFiles)

        ' create new mru file if it doesn't exist yet
        Dim appDataFolder As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\PELTALIN"
        Dim mfName As String = appDataFolder & "\mru.txt"

        ' The folder and an empty mru.txt must exist before MruListView is given the path;
        ' File.Create returns an open stream, and closing it releases the handle.
        If Not Directory.Exists(appDataFolder) Then
            Directory.CreateDirectory(appDataFolder)
        End If
        If Not File.Exists(mfName) Then
            File.Create(mfName).Close()
        End If

        mruListView = New MruListView(listView1, AddressOf MRU_ClickHandler, mfName, 15)

        ' Select the first valid item in the list
        If listView1.Items.Count > 1 Then
            ' Skips index 0, where More Files... was added; if that is the only item, nothing is
            ' selected and OK stays disabled in existing mode.
            listView1.Items.Item(1).Selected = True
        End If

        ' Brings the OK button and the last-modified labels in line with the initial selection.
        CheckOkButtonEnabled()
        DisplayLastModified()

    End Sub

    Private Sub MRU_ClickHandler(number As Integer, filename As String)
        MessageBox.Show(filename)
    End Sub

#End Region

#Region "Widget Event Handlers"
    Private Sub btnBrowse_Click(sender As Object, e As EventArgs) Handles btnBrowse.Click
        ' A null or empty result from the prompt leaves the text as it was; a new value raises
        ' TextChanged, which re-checks the OK button.
        Dim dbFile As String = ProjectManager.PromptForNewFile(Me)
        If Not String.IsNullOrEmpty(dbFile) Then
            txtProjectLocation.Text = dbFile
        End If
    End Sub

	Private Sub rdoExisting_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoExisting.CheckedChanged
		SetProjectType()
	End Sub

    Private Sub rdoNew_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoNew.CheckedChanged
        SetProjectType()
    End Sub

    'display the last modifed date and time on the selectedmrufile
    Private Sub DisplayLastModified()
        Try
            If listView1.SelectedItems.Count = 1 AndAlso Not lviMoreFiles.Equals(listView1.SelectedItems(0)) Then
                Dim selectedDbFile As String = Nothing
                Dim selectedDb As MruListView.MruListViewItem = listView1.SelectedItems(0)
                selectedDbFile = If(selectedDb IsNot Nothing, selectedDb.Filename, Nothing)
                If ((Not String.IsNullOrEmpty(selectedDbFile)) AndAlso (IO.File.Exists(selectedDbFile))) Then
                    Dim ci As PELTALINDataAccess.SqlCEDatabaseInfoObject = New PELTALINDataAccess.SqlCEDatabaseInfoObject(selectedDbFile)
                    If ci.LastModifiedDate <> Nothing Then
                        Me.lblLastModified.Visible = True
                        Me.lblLastModifiedDate.Visible = True
                        Me.lblLastModifiedDate.Text = ci.LastModifiedDate.ToString
                    Else
                        Me.lblLastModified.Visible = False
                        Me.lblLastModifiedDate.Visible = False
                    End If
                Else
                    Me.lblLastModified.Visible = False
                    Me.lblLastModifiedDate.Visible = False
                End If
            Else
                Me.lblLastModified.Visible = False
                Me.lblLastModifiedDate.Visible = False
            End If
        Catch ex As Exception
            PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try

    End Sub

	Private Sub listView1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles listView1.SelectedIndexChanged
		CheckOkButtonEnabled()
        DisplayLastModified()
    End Sub

	''' <summary>
	''' Double-click takes the existing-file path directly, whatever ProjectType holds.
	''' </summary>
	Private Sub listView1_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles listView1.DoubleClick
		OpenExistingDatabase()
		VerifyDatabase()
	End Sub

	Private Sub txtProjectLocation_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtProjectLocation.TextChanged
		CheckOkButtonEnabled()
	End Sub

	''' <summary>
	''' This handler does not set DialogResult itself; when the dialog closes from here, it is
	''' because VerifyDatabase assigned a result.
	''' </summary>
	Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
		If OpenProjectType.CreateNew.Equals(ProjectType) Then
			' VerifyDatabase runs next only when CreateDatabase succeeded.
			OpenNewProject()
			If Not _success Then
				MessageBox.Show(Me, "The database could not be created.", "Create failed", MessageBoxButtons.OK, MessageBoxIcon.Error)
				Return
			End If
		Else
			OpenExistingDatabase()
		End If
		VerifyDatabase()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Try

            ' Assigning DialogResult closes a form that was shown modally.
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Catch ex As Exception
            PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try

    End Sub

#End Region

#Region "Methods"
    ''' <summary>
    ''' Passes the same connection string both to the engine and to Compact. If
    ''' SelectedDatabaseInformation returns Nothing or Compact fails, the exception is logged as a
    ''' warning and False is returned; callers here do not check the result.
    ''' </summary>
    Private Function CompactDatabase() As Boolean
        Try
            Using engine As SqlCeEngine = New SqlCeEngine(SelectedDatabaseInformation.ConnectionString)
                Call engine.Compact(SelectedDatabaseInformation.ConnectionString)
            End Using
            Return True
        Catch ex As Exception
            PELTALIN.ErrorModule.ExceptionHandling.LogWarning(ex)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Works on _DatabaseFile as left by the last open or create step. Example: the module matches,
    ''' the stored version is "1.2" and the expected one is "1.3", so Like fails and Version("1.2")
    ''' &lt; Version("1.3") leads to the patch prompt. With "2.0" stored, the out-of-date message
    ''' appears and the dialog stays open. A version string that Version cannot parse throws, and
    ''' the exception is logged.
    ''' </summary>
    Private Sub VerifyDatabase()
        Try
            ' SelectedDatabaseInformation yields Nothing only when the info object's constructor
            ' threw.
            If SelectedDatabaseInformation Is Nothing Then
                MsgBox("Error logging into the database. Please check your database file name.")
                Exit Sub
            End If

            If File.Exists(_DatabaseFile) Then
                If SelectedDatabaseInformation.TestConnection Then
                    If SelectedDatabaseInformation.SchemaModuleName Like _ModuleName Then
                        If SelectedDatabaseInformation.SchemaVersion Like _DatabaseVersion Then
                            ' Success
                            mruListView.AddFile(_DatabaseFile)
                            mruListView.SaveToFile()
                            DialogResult = Windows.Forms.DialogResult.OK
                            CompactDatabase()
                        Else
                            ' Wrong version
                            If New Version(SelectedDatabaseInformation.SchemaVersion) < New Version(_DatabaseVersion) Then
                                Select Case MessageBox.Show("The connection was successful, however" & Environment.NewLine &
                                                            "the selected database is version " & SelectedDatabaseInformation.SchemaVersion & ", " & Environment.NewLine &
                                                            "not version " & _DatabaseVersion & "." & Environment.NewLine & Environment.NewLine &
                                                            "The database can be patched automatically." & Environment.NewLine &
                                                            "Would you like to patch the database?", "Invalid Schema",
                                            MessageBoxButtons.YesNo,
                                            MessageBoxIcon.Warning,
                                            MessageBoxDefaultButton.Button1)
                                    Case Windows.Forms.DialogResult.Yes
                                        ' The file is accepted whether or not any patch was
                                        ' applied; only the PatchesApplied flag depends on the
                                        ' count.
                                        Dim patchCount As Integer = DatabaseTools.PatchDatabase(SelectedDatabaseInformation, False)
                                        If patchCount > 0 Then _PatchesApplied = True

                                        mruListView.AddFile(_DatabaseFile)
                                        mruListView.SaveToFile()
                                        DialogResult = Windows.Forms.DialogResult.OK
                                        CompactDatabase()
                                    Case Windows.Forms.DialogResult.No
                                        ' Answering No leaves the dialog open with no result set.
                                        Exit Sub
                                End Select
                            Else
                                MessageBox.Show("The database schema for the file that you selected is newer than this program version.  Please upgrade to the newest version of PELTALIN Lite.",
                                                "PELTALIN Lite is out of date",
                                                MessageBoxButtons.OK)
                            End If
                        End If
                    Else
                        Select Case MessageBox.Show("The connection was successful," & Environment.NewLine &
                                                    "however the selected database does not appear to be a " & _ModuleName & " schema." & Environment.NewLine &
                                                    "Would you like to select another database?", "Invalid Schema",
                                    MessageBoxButtons.YesNo,
                                    MessageBoxIcon.Warning,
                                    MessageBoxDefaultButton.Button1)
                            Case Windows.Forms.DialogResult.Yes
                                ' Yes keeps the dialog open so another file can be chosen; No
                                ' cancels the whole dialog.
                                Exit Sub
                            Case Windows.Forms.DialogResult.No
                                DialogResult = Windows.Forms.DialogResult.Cancel
                        End Select
                    End If
                Else
                    ' Connection failed
                End If
            Else
                ' In Visual Basic, a string compared with Nothing equals it when empty, so neither
                ' a null nor an empty path triggers removal from the MRU list.
                If _DatabaseFile <> Nothing Then
                    MsgBox("Database does not exist and will be removed from the list.")
                    mruListView.RemoveFile(_DatabaseFile)
                    mruListView.SaveToFile()
                End If
            End If
        Catch ex As Exception
            PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    Private Sub SetIsNewVisibility(ByVal isNew As Boolean)

        ' Layout is suspended so the panel swap and resize are applied in one pass, then resumed
        ' in the reverse order.
        Me.SuspendLayout()
        pnlNewProject.SuspendLayout()
        pnlOpenProject.SuspendLayout()
        pnlNewProject.Visible = isNew
        pnlOpenProject.Visible = Not isNew
        Text = If(isNew, NEW_TITLE, OPEN_TITLE)
        ' Adds the window chrome (Size.Height minus ClientSize.Height) to the flow panel's bottom
        ' edge so that the form fits the visible panel. For example, a bottom of 300, a size of
        ' 400 and a client height of 361 give 339.
        Height = (flowLayoutPanel1.Bottom + Size.Height) - ClientSize.Height
        pnlOpenProject.ResumeLayout()
        pnlNewProject.ResumeLayout()
        Me.ResumeLayout()
    End Sub

    ''' <summary>
    ''' Derives the mode from the radio buttons; both CheckedChanged handlers call this, so the
    ''' ProjectType setter can run more than once per toggle.
    ''' </summary>
    Private Sub SetProjectType()
		If rdoNew.Checked Then
			ProjectType = OpenProjectType.CreateNew
		Else
			ProjectType = OpenProjectType.Existing
		End If
	End Sub

	Private Sub SetProjectType(ByVal newType As OpenProjectType)
		Select Case newType
			Case OpenProjectType.CreateNew
				rdoNew.Checked = True
			Case Else
				rdoExisting.Checked = True
		End Select
		' Called explicitly because assigning Checked to a radio button that is already checked
		' raises no CheckedChanged event.
		SetProjectType()
	End Sub

	Private Sub CheckOkButtonEnabled()
		Dim newValue As Boolean
		' In new mode, IsValidFile also updates the error provider as a side effect. In existing
		' mode, any single selection counts, including More Files...
		If OpenProjectType.CreateNew.Equals(ProjectType) Then
			newValue = IsValidFile(txtProjectLocation.Text)
		Else
			newValue = (listView1.SelectedItems.Count = 1)
        End If
        btnOK.Enabled = newValue
    End Sub

    Private Sub OpenNewProject()
        _DatabaseFile = txtProjectLocation.Text
        ' _success mirrors the CreateDatabase result, which btnOK_Click checks before verifying.
        _success = PELTALINDataAccess.SqlCeTools.CreateDatabase(_DatabaseFile)
    End Sub

	Private Sub OpenExistingDatabase()
		If listView1.SelectedItems.Count = 1 Then
			Dim dbFile As String
			If lviMoreFiles.Equals(listView1.SelectedItems(0)) Then
				' A cancelled prompt (Nothing) returns before _DatabaseFile and _success are
				' touched, so they keep their earlier values.
				dbFile = ProjectManager.PromptForFile(Me)
				If dbFile Is Nothing Then Return
            Else
                Dim selectedDb As MruListView.MruListViewItem = listView1.SelectedItems(0)
                dbFile = If(selectedDb IsNot Nothing, selectedDb.Filename, Nothing)
            End If
            _DatabaseFile = dbFile
            ' Set without checking that the file exists; VerifyDatabase handles a missing file by
            ' dropping it from the MRU list.
            _success = True
        Else
            MessageBox.Show(Me, "Please select a file to open.", "No file selected", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Private Function IsEmpty(ByVal value As String) As Boolean
        Return String.IsNullOrEmpty(value)
    End Function

    Private Function HasInvalidPathChars(ByVal value As String) As Boolean
        ' Tests only the file-name part, against the stricter invalid-file-name set, after the
        ' path-wide check in IsValidFile has passed.
        Return (Path.GetFileName(value).IndexOfAny(Path.GetInvalidFileNameChars()) >= 0)
    End Function

    ''' <summary>
    ''' The first failing check wins, and an empty message clears the error provider. For example, a
    ''' relative "db.sdf" has an empty directory name, which Directory.Exists rejects, so it gets
    ''' "Please select an existing folder!". An existing folder path such as "C:\data" gets "Please
    ''' enter a file name".
    ''' </summary>
    Private Function IsValidFile(ByVal filename As String) As Boolean
        Dim errorMessage As String = String.Empty

        If IsEmpty(filename) Then
            errorMessage = "Enter a database filename"
        ElseIf filename.IndexOfAny(Path.GetInvalidPathChars()) >= 0 Then
            errorMessage = "Invalid characters in name"
        ElseIf Not Directory.Exists(Path.GetDirectoryName(filename)) Then
            errorMessage = "Please select an existing folder!"
        ElseIf Directory.Exists(filename) Then
            errorMessage = "Please enter a file name"
        ElseIf File.Exists(filename) Then
            errorMessage = "File already exists; Select a new file"
        ElseIf HasInvalidPathChars(filename) Then
            errorMessage = "Invalid characters in name"
        End If

        errorProvider.SetError(txtProjectLocation, errorMessage)
        Return (errorMessage = String.Empty)
    End Function

#End Region

#Region "Properties"
	''' <summary>
	''' Each access constructs a fresh info object from _DatabaseFile, so repeated reads in
	''' VerifyDatabase each open their own. A constructor exception is logged and Nothing is
	''' returned.
	''' </summary>
	Public ReadOnly Property SelectedDatabaseInformation As PELTALINDataAccess.SqlCEDatabaseInfoObject
        Get
            Try
                Return New PELTALINDataAccess.SqlCEDatabaseInfoObject(_DatabaseFile)
            Catch ex As Exception
                PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
            Return Nothing
        End Get
	End Property

    Public ReadOnly Property Success() As Boolean
        Get
            Return _success
        End Get
    End Property

    Public Enum OpenProjectType
        CreateNew
        Existing
    End Enum

    ''' <summary>
    ''' The setter swaps the visible panel and title, clears the list selection and re-checks OK.
    ''' After a switch to existing mode, OK therefore stays disabled until an item is picked.
    ''' </summary>
    Public Property ProjectType As OpenProjectType
        Get
            Return _projectType
        End Get
        Set(ByVal value As OpenProjectType)
            _projectType = value
            Dim isNew As Boolean = OpenProjectType.CreateNew.Equals(value)
            SetIsNewVisibility(isNew)
            listView1.SelectedItems.Clear()
            CheckOkButtonEnabled()
        End Set
    End Property

    ''' <summary>
    ''' Lets the caller see whether VerifyDatabase applied at least one patch during this dialog.
    ''' </summary>
    Public ReadOnly Property PatchesApplied As Boolean
        Get
            Return _PatchesApplied
        End Get
    End Property
#End Region

End Class
