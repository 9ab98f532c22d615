' Maintains the local species list: a grid bound to the LocalSpecies table, and a properties tab
' whose local fields are bound to the same binding source, so both always show one current row.
' When the current row changes, RespondToRowChanged fills the parent controls one of two ways: it
' copies values from the linked master species row, or it binds the controls to
' AuxSpeciesBindingSource positioned on the linked auxiliary species row. Column errors stored on
' the rows are shown on their controls through LocalSpeciesErrorProvider, both when a grid row is
' left and before a save. Save_Changes commits pending edits, copies parent values from aux rows
' into LocalSpecies columns, refuses to save while any species table has errors, and then persists
' through the current data instance. Delete_Records marks the rows deleted and then calls
' Save_Changes. The _IsControlLoaded flag keeps row-change handling inactive until the Load event
' has run.
Imports System.ComponentModel
Imports TD.Eyefinder
Imports PELTALIN.DataCapture.Utils

Namespace WinControls.Species
''' <summary>
''' Builder control for local species, built on AbstractBuilderControl. The base class supplies
''' VerifyClose, HasChanges and SetNewSavePoint, which the delete and save paths use to gate and
''' record changes.
''' </summary>
Public Class LocalSpecies_Builder
    Inherits PELTALIN.ClassLibrary.WinControls.AbstractBuilderControl

    ''' <summary>
    ''' False while the constructor runs and set only in the Load handler. RespondToRowChanged and
    ''' the RowLeave handler do nothing while it is false, so grid events raised by the
    ''' constructor's bindings never touch the properties tab early.
    ''' </summary>
    Private _IsControlLoaded As Boolean

#Region "Constructor"

    Public Sub New()
        ' The base receives the data set of the current data instance, and every binding below
        ' reads from that same instance through My.Application, so the instance must already exist
        ' when this control is created.
        MyBase.New(My.Application.CurrentPELTALINDataInstance.DataSet)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Try
            ' Bind the species grid and properties tab to the data source
            SetLocalSpeciesBindingSources()
            ' The aux binding source must already point at the AuxSpecies table before any row
            ' change, because RespondToRowChanged calls Find on it.
            InitiateAuxSpeciesBindingSource()
        Catch ex As Exception
            ' Construction failures are logged but not rethrown, so the control can still appear
            ' with only part of its bindings in place.
            ErrorModule.ExceptionHandling.LogExceptionInFormNew(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' The flag is set before the call to RespondToRowChanged below; otherwise that call would
    ''' return at once and the properties tab would stay empty until the next selection change.
    ''' </summary>
    Private Sub LocalSpecies_Builder_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' Determine that this control has loaded
            _IsControlLoaded = True
            ' Mono generates the grid's columns anew once the builder is shown: format them again
            DataGridView_Helpers.FormatGrid(Me.dtgLocalSpecies, My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.TableName, Nothing)

            ' initialize the properties tab controls that need to respond to the current row
            RespondToRowChanged()
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

#End Region


#Region "Control and data validation"

    ''' <summary>
    ''' Raised after each value push or pull of a binding on LocalSpeciesBindingSource. A failed
    ''' conversion puts its message on the bound control, and on success the error text is empty,
    ''' which clears that control's icon.
    ''' </summary>
    Private Sub LocalSpeciesBindingSource_BindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.BindingCompleteEventArgs) Handles LocalSpeciesBindingSource.BindingComplete
        Try
            LocalSpeciesErrorProvider.SetError(e.Binding.Control, e.ErrorText)
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Runs as the user moves off a grid row, and shows the errors for the row that
    ''' GetCurrentLocalSpeciesRow returns at that moment.
    ''' </summary>
    Private Sub dtgLocalSpecies_RowLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgLocalSpecies.RowLeave
        Try
            If _IsControlLoaded Then
                ' Commits edits made in the parent controls bound to AuxSpeciesBindingSource into
                ' the aux row, so that errors raised by that commit are present when
                ' ShowAuxSpeciesErrors reads them.
                AuxSpeciesBindingSource.EndEdit()

                ShowLocalSpeciesErrors()
                ShowAuxSpeciesErrors()
            End If
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try

    End Sub

#End Region


#Region "Local Species Grid"

    Private Sub dtgLocalSpecies_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtgLocalSpecies.SelectionChanged
        Try
            RespondToRowChanged()
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Handling this event keeps the grid from showing its default error dialog. The exception is
    ''' rethrown only so that it passes through the catch and is logged as a warning, and the edit
    ''' is then dropped silently.
    ''' </summary>
    Private Sub dtgLocalSpecies_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles dtgLocalSpecies.DataError
        Try
            Throw e.Exception
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogWarning(ex)
            Return
        End Try
    End Sub

    ''' <summary>
    ''' Moves the grid to its last row and makes that row current, selected and visible. It then
    ''' refreshes the properties tab for that row.
    ''' </summary>
    Public Sub SetCurrentLastRow()
        Try
            Dim _Column As Integer

            ' CurrentCell can only be set to a visible cell, so the loop looks for the first
            ' visible column. For example, with columns 0 and 1 hidden and column 2 shown, _Column
            ' becomes 2.
            For i = 0 To dtgLocalSpecies.Columns.Count
                If dtgLocalSpecies.Columns(i).Visible = True Then
                    _Column = i
                    Exit For
                End If
            Next

            ' With no rows the index is -1, so the assignment fails and the exception is logged by
            ' the catch below.
            dtgLocalSpecies.FirstDisplayedScrollingRowIndex = (dtgLocalSpecies.Rows.Count - 1)
            ' Because the grid is bound through LocalSpeciesBindingSource, setting CurrentCell
            ' also moves the binding source to this row, and that row is the one
            ' GetCurrentLocalSpeciesRow then returns.
            dtgLocalSpecies.CurrentCell = dtgLocalSpecies.Item(_Column, (dtgLocalSpecies.Rows.Count - 1))
            dtgLocalSpecies.Rows(dtgLocalSpecies.Rows.Count - 1).Selected = True
            RespondToRowChanged()
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Public entry point that reloads the parent controls for the current row without changing
    ''' which row is current.
    ''' </summary>
    Public Sub RefreshCurrentRow()
        Try
            RespondToRowChanged()
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Chooses between three cases. If a master row is linked, its values are copied in and the
    ''' editable parent controls are disabled. If only an aux row is linked, the master-only
    ''' controls are cleared, the parent controls are enabled and bound to the aux row. If neither
    ''' is linked, the parent controls keep whatever they showed before.
    ''' </summary>
    Private Sub RespondToRowChanged()
        Try
            If Not _IsControlLoaded Then
                Return
            End If

            ' get the current species row
            Dim _SpeciesRow As DataAccessModule.PELTALINDataAccess.PELTALINDataSet.LocalSpeciesRow = GetCurrentLocalSpeciesRow()

            If _SpeciesRow IsNot Nothing Then
                ' The master link is tested first, so a row linked to both a master and an aux row
                ' is shown with master values.
                If _SpeciesRow IsNot Nothing AndAlso _SpeciesRow.MasterSpeciesRow IsNot Nothing Then
                    ' The copied master values are display only, because no binding writes them
                    ' back, so the controls the aux branch makes editable are disabled here.
                    ToggleMasterSpeciesControls(False)
                    ShowMasterSpeciesProperties(_SpeciesRow.MasterSpeciesRow)
                    ' This drops the binding on the not-biological checkbox.
                    ' ShowMasterSpeciesProperties has already cleared the bindings on the parent
                    ' text boxes.
                    BindMasterSpeciesControls()
                    Me.gbxPLANTScharacteristics.Text = "PLANTS Characteristics"
                ElseIf _SpeciesRow.AuxSpeciesRow IsNot Nothing Then
                    ClearMasterSpeciesProperties()
                    ToggleMasterSpeciesControls(True)
                    BindAuxSpeciesControls()

                    ' The group box title tells the user which source the parent values come from.
                    Me.gbxPLANTScharacteristics.Text = "Auxiliary Characteristics"

                    ' Find returns the index of the aux row whose GUID equals the local row's aux
                    ' GUID, so the bindings made by BindAuxSpeciesControls show and edit that row.
                    ' For example, if it is the third row in the aux list, Position becomes 2.
                    Me.AuxSpeciesBindingSource.Position = Me.AuxSpeciesBindingSource.Find(My.Application.CurrentPELTALINDataInstance.DataSet.AuxSpecies.AuxSpecies_GUIDColumn.ColumnName,
                                                                                           _SpeciesRow.LocalSpecies_AuxSpeciesGUID)
                End If

            End If

        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

#End Region

#Region "Binding Sources"

    ''' <summary>
    ''' Sets up all the bindings on the local side once, from the constructor. Every binding uses
    ''' formatting (the fourth argument is True), so values are converted between column types and
    ''' control properties.
    ''' </summary>
    Private Sub SetLocalSpeciesBindingSources()
        Try
            ' Bind the species grid to the data source
            Me.LocalSpeciesBindingSource.DataMember = My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.TableName
            ' The grid and every properties-tab binding share LocalSpeciesBindingSource, so
            ' selecting a grid row moves all local controls to that same row.
            Me.LocalSpeciesBindingSource.DataSource = My.Application.CurrentPELTALINDataInstance.DataSet
            Me.dtgLocalSpecies.DataSource = Me.LocalSpeciesBindingSource
            DataGridView_Helpers.FormatGrid(Me.dtgLocalSpecies, My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.TableName, Nothing)


            '---------------------------------------------------------------------------------
            ' Set up the data binding for the controls in the properties tab
            '---------------------------------------------------------------------------------

            Dim _LocalSpeciesDataTable As DataAccessModule.PELTALINDataAccess.PELTALINDataSet.LocalSpeciesDataTable = My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies

            ' Local Symbol
            txtLocalSymbol.DataBindings.Add(New Binding("Text",
                                                            LocalSpeciesBindingSource,
                                                            _LocalSpeciesDataTable.LocalSpecies_SymbolColumn.ColumnName,
                                                            True))

            ' Local Description
            txtLocalDescription.DataBindings.Add(New Binding("Text",
                                                            LocalSpeciesBindingSource,
                                                            _LocalSpeciesDataTable.LocalSpecies_DescriptionColumn.ColumnName,
                                                            True))

            ' preferred life form
            cboLocalPreferredLifeform.DataSource = My.Application.CurrentPELTALINDataInstance.DataSet.LU_LifeForm
            ' The combo lists life forms by name, but its SelectedValue is the life form GUID, and
            ' that GUID is what is written into LocalSpecies_PreferedLifeForm_GUID.
            cboLocalPreferredLifeform.DisplayMember = My.Application.CurrentPELTALINDataInstance.DataSet.LU_LifeForm.LU_LifeForm_NameColumn.ColumnName
            cboLocalPreferredLifeform.ValueMember = My.Application.CurrentPELTALINDataInstance.DataSet.LU_LifeForm.LU_LifeForm_GUIDColumn.ColumnName
            cboLocalPreferredLifeform.DataBindings.Add(New Binding("SelectedValue",
                                                         LocalSpeciesBindingSource,
                                                        _LocalSpeciesDataTable.LocalSpecies_PreferedLifeForm_GUIDColumn.ColumnName,
                                                        True))

            ' local common name
            txtLocalCommonName.DataBindings.Add(New Binding("Text",
                                                            LocalSpeciesBindingSource,
                                                            _LocalSpeciesDataTable.LocalSpecies_CommonNameColumn.ColumnName,
                                                            True))

            ' local lifecycle
            cboLocalLifecycle.DataSource = My.Application.CurrentPELTALINDataInstance.DataSet.LU_LifeCycle
            ' Display and value both use the name column, so LocalSpecies_LifeCycle stores the
            ' life cycle name rather than a GUID.
            cboLocalLifecycle.DisplayMember = My.Application.CurrentPELTALINDataInstance.DataSet.LU_LifeCycle.LU_LifeCycle_NameColumn.ColumnName
            cboLocalLifecycle.ValueMember = My.Application.CurrentPELTALINDataInstance.DataSet.LU_LifeCycle.LU_LifeCycle_NameColumn.ColumnName
            cboLocalLifecycle.DataBindings.Add(New Binding("SelectedValue",
                                                         LocalSpeciesBindingSource,
                                                        _LocalSpeciesDataTable.LocalSpecies_LifeCycleColumn.ColumnName,
                                                        True))

            ' local user added checkbox
            chkLocalUserAdded.DataBindings.Add(New Binding("Checked",
                                                            LocalSpeciesBindingSource,
                                                            _LocalSpeciesDataTable.LocalSpecies_UserAddedColumn.ColumnName,
                                                            True))

            ' local nativity
            chkLocaNativity.DataBindings.Add(New Binding("Checked",
                                                        LocalSpeciesBindingSource,
                                                        _LocalSpeciesDataTable.LocalSpecies_NativityColumn.ColumnName,
                                                        True))

            ' local invasive checkbox
            chkLocalInvasive.DataBindings.Add(New Binding("Checked",
                                                        LocalSpeciesBindingSource,
                                                        _LocalSpeciesDataTable.LocalSpecies_InvasiveColumn.ColumnName,
                                                        True))

            ' local cultural
            chkLocaCultural.DataBindings.Add(New Binding("Checked",
                                                        LocalSpeciesBindingSource,
                                                        _LocalSpeciesDataTable.LocalSpecies_CulturalColumn.ColumnName,
                                                        True))

            ' local of concern
            chkLocaConcern.DataBindings.Add(New Binding("Checked",
                                                        LocalSpeciesBindingSource,
                                                        _LocalSpeciesDataTable.LocalSpecies_ConcernColumn.ColumnName,
                                                        True))

            ' local retired
            chkLocaRetired.DataBindings.Add(New Binding("Checked",
                                                    LocalSpeciesBindingSource,
                                                    _LocalSpeciesDataTable.LocalSpecies_RetiredColumn.ColumnName,
                                                    True))

            ' local comment
            txtLocalComment.DataBindings.Add(New Binding("Text",
                                                        LocalSpeciesBindingSource,
                                                        _LocalSpeciesDataTable.LocalSpecies_CommentColumn.ColumnName,
                                                        True))

            ' local UV1
            txtLocalUV1.DataBindings.Add(New Binding("Text",
                                                        LocalSpeciesBindingSource,
                                                        _LocalSpeciesDataTable.LocalSpecies_UV1Column.ColumnName,
                                                        True))

            ' local UV2
            txtLocalUV2.DataBindings.Add(New Binding("Text",
                                                        LocalSpeciesBindingSource,
                                                        _LocalSpeciesDataTable.LocalSpecies_UV2Column.ColumnName,
                                                        True))

            ' local UV3
            txtLocalUV3.DataBindings.Add(New Binding("Text",
                                                        LocalSpeciesBindingSource,
                                                        _LocalSpeciesDataTable.LocalSpecies_UV3Column.ColumnName,
                                                        True))

            ' lifeform 1
            cboParentLifeform1.DataSource = My.Application.CurrentPELTALINDataInstance.DataSet.LU_LifeForm
            ' Each of these combos, like cboLocalPreferredLifeform, lists the LU_LifeForm table. A
            ' separate BindingContext gives each one its own currency manager, so choosing a value
            ' in one does not move the others. These three have no data binding, and their values
            ' are set in code.
            cboParentLifeform1.BindingContext = New BindingContext()
            cboParentLifeform1.DisplayMember = My.Application.CurrentPELTALINDataInstance.DataSet.LU_LifeForm.LU_LifeForm_NameColumn.ColumnName
            cboParentLifeform1.ValueMember = My.Application.CurrentPELTALINDataInstance.DataSet.LU_LifeForm.LU_LifeForm_GUIDColumn.ColumnName

            ' lifeform 2
            cboParentLifeform2.DataSource = My.Application.CurrentPELTALINDataInstance.DataSet.LU_LifeForm
            cboParentLifeform2.BindingContext = New BindingContext()
            cboParentLifeform2.DisplayMember = My.Application.CurrentPELTALINDataInstance.DataSet.LU_LifeForm.LU_LifeForm_NameColumn.ColumnName
            cboParentLifeform2.ValueMember = My.Application.CurrentPELTALINDataInstance.DataSet.LU_LifeForm.LU_LifeForm_GUIDColumn.ColumnName

            ' lifeform 3
            cboParentLifeform3.DataSource = My.Application.CurrentPELTALINDataInstance.DataSet.LU_LifeForm
            cboParentLifeform3.BindingContext = New BindingContext()
            cboParentLifeform3.DisplayMember = My.Application.CurrentPELTALINDataInstance.DataSet.LU_LifeForm.LU_LifeForm_NameColumn.ColumnName
            cboParentLifeform3.ValueMember = My.Application.CurrentPELTALINDataInstance.DataSet.LU_LifeForm.LU_LifeForm_GUIDColumn.ColumnName

        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try

    End Sub

    ''' <summary>
    ''' Removes the aux binding from the not-biological checkbox, so the master value written into
    ''' it later is not pushed into an aux row.
    ''' </summary>
    Private Sub BindMasterSpeciesControls()
        Try
            Dim _LocalSpeciesDataTable As DataAccessModule.PELTALINDataAccess.PELTALINDataSet.LocalSpeciesDataTable = My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies

            chkParentNotBiological.DataBindings.Clear()

        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Copies the values of a master row into the parent controls. Bindings are cleared first so
    ''' that an aux binding left over from an earlier species cannot tie these values to an aux row.
    ''' Null text columns are shown as empty.
    ''' </summary>
    Private Sub ShowMasterSpeciesProperties(ByVal MasterSpeciesRow As DataAccessModule.PELTALINDataAccess.PELTALINDataSet.MasterSpeciesRow)
        Try
            Dim _MasterSpeciesRow As DataAccessModule.PELTALINDataAccess.PELTALINDataSet.MasterSpeciesRow = MasterSpeciesRow

            ' Parent Symbol
            txtParentSymbol.DataBindings.Clear()
            If _MasterSpeciesRow.IsMasterSpecies_SymbolNull Then
                txtParentSymbol.Text = ""
            Else
                txtParentSymbol.Text = _MasterSpeciesRow.MasterSpecies_Symbol
            End If

            ' Parent Scientific Name
            txtParentScientificName.DataBindings.Clear()
            If _MasterSpeciesRow.IsMasterSpecies_ScientificNameNull Then
                txtParentScientificName.Text = ""
            Else
                txtParentScientificName.Text = _MasterSpeciesRow.MasterSpecies_ScientificName
            End If

            ' Parent Common Name
            If _MasterSpeciesRow.IsMasterSpecies_CommonNameNull Then
                txtParentCommonName.Text = ""
            Else
                txtParentCommonName.Text = _MasterSpeciesRow.MasterSpecies_CommonName
            End If

            ' Parent ITIS_TSN
            txtParentITIS_TSN.DataBindings.Clear()
            If _MasterSpeciesRow.IsMasterSpecies_ITIS_TSNNull Then
                txtParentITIS_TSN.Text = ""
            Else
                ' The ITIS TSN is held as a number and is converted to text for the text box.
                txtParentITIS_TSN.Text = CType(_MasterSpeciesRow.MasterSpecies_ITIS_TSN, String)
            End If

            ' Parent Genus
            txtParentGenus.DataBindings.Clear()
            If _MasterSpeciesRow.IsMasterSpecies_GenusNull Then
                txtParentGenus.Text = ""
            Else
                txtParentGenus.Text = _MasterSpeciesRow.MasterSpecies_Genus
            End If

            ' Parent Family
            txtParentFamily.DataBindings.Clear()
            If _MasterSpeciesRow.IsMasterSpecies_FamilyNull Then
                txtParentFamily.Text = ""
            Else
                txtParentFamily.Text = _MasterSpeciesRow.MasterSpecies_Family
            End If

            ' Parent Lifeform 1
            If _MasterSpeciesRow.IsMasterSpecies_LifeForm1GUIDNull Then
                ' A null life form is shown as the application's undefined life form GUID, so the
                ' combo still selects a valid entry.
                cboParentLifeform1.SelectedValue = My.Application.gbl_UndefinedLifeFormGUID
            Else
                cboParentLifeform1.SelectedValue = _MasterSpeciesRow.MasterSpecies_LifeForm1GUID
            End If

            ' Parent Lifeform 2
            If _MasterSpeciesRow.IsMasterSpecies_LifeForm2GUIDNull Then
                cboParentLifeform2.SelectedValue = My.Application.gbl_UndefinedLifeFormGUID
            Else
                cboParentLifeform2.SelectedValue = _MasterSpeciesRow.MasterSpecies_LifeForm2GUID
            End If

            ' Parent Lifeform 3
            If _MasterSpeciesRow.IsMasterSpecies_LifeForm3GUIDNull Then
                cboParentLifeform3.SelectedValue = My.Application.gbl_UndefinedLifeFormGUID
            Else
                cboParentLifeform3.SelectedValue = _MasterSpeciesRow.MasterSpecies_LifeForm3GUID
            End If

            ' Parent Not Biological
            chkParentNotBiological.DataBindings.Clear()
            ' These last four fields are read without null checks, and no binding is cleared for
            ' the nativity, lifecycle and preferred-name controls.
            chkParentNotBiological.Checked = _MasterSpeciesRow.MasterSpecies_NotBiological

            ' Parent Nativity
            chkParentNativity.Checked = _MasterSpeciesRow.MasterSpecies_Nativity

            ' Parent Lifecycle
            txtParentLifecycle.Text = _MasterSpeciesRow.MasterSpecies_Lifecycle

            ' Parent PreferredName
            chkParentPreferredName.Checked = _MasterSpeciesRow.MasterSpecies_PreferredName

        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Resets only the parent controls that never receive aux bindings. Symbol, scientific name,
    ''' ITIS TSN, genus, family and not-biological are rebound to the aux row by
    ''' BindAuxSpeciesControls right after this call in RespondToRowChanged.
    ''' </summary>
    Private Sub ClearMasterSpeciesProperties()
        Try
            ' clear the master species values shown in the controls
            txtParentCommonName.Text = ""
            cboParentLifeform1.SelectedValue = My.Application.gbl_UndefinedLifeFormGUID
            cboParentLifeform2.SelectedValue = My.Application.gbl_UndefinedLifeFormGUID
            cboParentLifeform3.SelectedValue = My.Application.gbl_UndefinedLifeFormGUID
            chkParentNativity.Checked = False
            txtParentLifecycle.Text = ""
            chkParentPreferredName.Checked = False
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Enables or disables the five parent controls that the aux branch lets the user edit. The
    ''' master branch passes False and the aux branch passes True.
    ''' </summary>
    Private Sub ToggleMasterSpeciesControls(ByVal SetEnabled As Boolean)
        Try
            txtParentScientificName.Enabled = SetEnabled
            txtParentFamily.Enabled = SetEnabled
            txtParentGenus.Enabled = SetEnabled
            txtParentSymbol.Enabled = SetEnabled
            chkParentNotBiological.Enabled = SetEnabled
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

#End Region


#Region "Bind Aux Species"

    ''' <summary>
    ''' Only points the aux binding source at the AuxSpecies table. No control is bound to it until
    ''' a row with an aux link becomes current.
    ''' </summary>
    Private Sub InitiateAuxSpeciesBindingSource()
        Try
            AuxSpeciesBindingSource.DataMember = My.Application.CurrentPELTALINDataInstance.DataSet.AuxSpecies.TableName
            AuxSpeciesBindingSource.DataSource = My.Application.CurrentPELTALINDataInstance.DataSet
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Binds the editable parent controls to whichever aux row AuxSpeciesBindingSource is
    ''' positioned on. Each control's bindings are cleared first because this runs on every row
    ''' change, and adding a second binding to the same property throws.
    ''' </summary>
    Private Sub BindAuxSpeciesControls()
        Try
            Dim _AuxSpeciesDataTable As DataAccessModule.PELTALINDataAccess.PELTALINDataSet.AuxSpeciesDataTable = My.Application.CurrentPELTALINDataInstance.DataSet.AuxSpecies

            ' Parent Symbol 
            txtParentSymbol.DataBindings.Clear()
            txtParentSymbol.DataBindings.Add(New Binding("Text", Me.AuxSpeciesBindingSource, _AuxSpeciesDataTable.AuxSpecies_SymbolColumn.ColumnName, True))

            ' Parent Scientific name 
            txtParentScientificName.DataBindings.Clear()
            txtParentScientificName.DataBindings.Add(New Binding("Text", Me.AuxSpeciesBindingSource, _AuxSpeciesDataTable.AuxSpecies_ScientificNameColumn.ColumnName, True))

            ' Parent ITIS TSN (an integer value) - Selected from Aux Species table
            txtParentITIS_TSN.DataBindings.Clear()
            ' The ITIS TSN binding uses formatting, so the numeric value is converted to text and
            ' back when the user edits it.
            txtParentITIS_TSN.DataBindings.Add(New Binding("Text", Me.AuxSpeciesBindingSource, _AuxSpeciesDataTable.AuxSpecies_ITIS_TSNColumn.ColumnName, True))

            ' Parent Genus
            txtParentGenus.DataBindings.Clear()
            txtParentGenus.DataBindings.Add(New Binding("Text", Me.AuxSpeciesBindingSource, _AuxSpeciesDataTable.AuxSpecies_GenusColumn.ColumnName, True))

            ' Parent Family
            txtParentFamily.DataBindings.Clear()
            txtParentFamily.DataBindings.Add(New Binding("Text", Me.AuxSpeciesBindingSource, _AuxSpeciesDataTable.AuxSpecies_FamilyColumn.ColumnName, True))

            ' Parent Not Biological
            chkParentNotBiological.DataBindings.Clear()
            ' The checkbox is bound through its Checked property, so the aux column value goes in
            ' and out as a Boolean.
            chkParentNotBiological.DataBindings.Add(New Binding("Checked", Me.AuxSpeciesBindingSource, _AuxSpeciesDataTable.AuxSpecies_NotBiologicalColumn.ColumnName, True))
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

#End Region


#Region "Helper functions"

    ''' <summary>
    ''' Reads the current item of LocalSpeciesBindingSource and unwraps it to the typed row. It
    ''' returns Nothing when there is no current item (for example, an empty list) or when the item
    ''' is not a DataRowView. Exceptions are logged and also give Nothing.
    ''' </summary>
    Private Function GetCurrentLocalSpeciesRow() As DataAccessModule.PELTALINDataAccess.PELTALINDataSet.LocalSpeciesRow
        Try
            Dim RowView As DataRowView
            Dim SpeciesRow As DataAccessModule.PELTALINDataAccess.PELTALINDataSet.LocalSpeciesRow

            If (TypeOf Me.LocalSpeciesBindingSource.Current Is DataRowView) Then
                RowView = CType(Me.LocalSpeciesBindingSource.Current, DataRowView)
                SpeciesRow = CType(RowView.Row, DataAccessModule.PELTALINDataAccess.PELTALINDataSet.LocalSpeciesRow)
            Else
                SpeciesRow = Nothing
            End If

            Return SpeciesRow
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Puts the error text of the current local row's columns on the matching controls. Columns in
    ''' error that are not listed below are ignored, and controls whose columns carry no error are
    ''' left as they are.
    ''' </summary>
    Private Sub ShowLocalSpeciesErrors()
        Try
            ' Does nothing unless exactly one grid row is selected, so with several rows selected
            ' no error icons are shown.
            If Me.dtgLocalSpecies.SelectedRows.Count <> 1 Then
                Return
            End If

            Dim _SpeciesRow As DataAccessModule.PELTALINDataAccess.PELTALINDataSet.LocalSpeciesRow = GetCurrentLocalSpeciesRow()

            If _SpeciesRow Is Nothing Then
                Return
            End If


            Dim _LocalSpeciesDataTable As DataAccessModule.PELTALINDataAccess.PELTALINDataSet.LocalSpeciesDataTable = My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies

            ' GetColumnsInError returns only the columns that have error text set, so a row with
            ' no errors skips the loop.
            For Each _ErrorColumn In _SpeciesRow.GetColumnsInError
                Select Case _ErrorColumn.ColumnName
                    Case _LocalSpeciesDataTable.LocalSpecies_SymbolColumn.ColumnName
                        LocalSpeciesErrorProvider.SetError(txtLocalSymbol,
                                                        _SpeciesRow.GetColumnError(_ErrorColumn))

                    Case _LocalSpeciesDataTable.LocalSpecies_DescriptionColumn.ColumnName
                        LocalSpeciesErrorProvider.SetError(txtLocalDescription,
                                                        _SpeciesRow.GetColumnError(_ErrorColumn))

                    Case _LocalSpeciesDataTable.LocalSpecies_PreferedLifeForm_GUIDColumn.ColumnName
                        LocalSpeciesErrorProvider.SetError(cboLocalPreferredLifeform,
                                                        _SpeciesRow.GetColumnError(_ErrorColumn))

                    Case _LocalSpeciesDataTable.LocalSpecies_CommonNameColumn.ColumnName
                        LocalSpeciesErrorProvider.SetError(txtLocalCommonName,
                                                        _SpeciesRow.GetColumnError(_ErrorColumn))

                    Case _LocalSpeciesDataTable.LocalSpecies_LifeCycleColumn.ColumnName
                        LocalSpeciesErrorProvider.SetError(cboLocalLifecycle,
                                                        _SpeciesRow.GetColumnError(_ErrorColumn))

                    Case _LocalSpeciesDataTable.LocalSpecies_UserAddedColumn.ColumnName
                        LocalSpeciesErrorProvider.SetError(chkLocalUserAdded,
                                                        _SpeciesRow.GetColumnError(_ErrorColumn))

                    Case _LocalSpeciesDataTable.LocalSpecies_NativityColumn.ColumnName
                        LocalSpeciesErrorProvider.SetError(chkLocaNativity,
                                                        _SpeciesRow.GetColumnError(_ErrorColumn))

                    Case _LocalSpeciesDataTable.LocalSpecies_InvasiveColumn.ColumnName
                        LocalSpeciesErrorProvider.SetError(chkLocalInvasive,
                                                        _SpeciesRow.GetColumnError(_ErrorColumn))

                    Case _LocalSpeciesDataTable.LocalSpecies_CulturalColumn.ColumnName
                        LocalSpeciesErrorProvider.SetError(chkLocaCultural,
                                                        _SpeciesRow.GetColumnError(_ErrorColumn))

                    Case _LocalSpeciesDataTable.LocalSpecies_ConcernColumn.ColumnName
                        LocalSpeciesErrorProvider.SetError(chkLocaConcern,
                                                        _SpeciesRow.GetColumnError(_ErrorColumn))

                    Case _LocalSpeciesDataTable.LocalSpecies_RetiredColumn.ColumnName
                        LocalSpeciesErrorProvider.SetError(chkLocaRetired,
                                                        _SpeciesRow.GetColumnError(_ErrorColumn))

                    Case _LocalSpeciesDataTable.LocalSpecies_CommentColumn.ColumnName
                        LocalSpeciesErrorProvider.SetError(txtLocalComment,
                                                        _SpeciesRow.GetColumnError(_ErrorColumn))

                    Case _LocalSpeciesDataTable.LocalSpecies_UV1Column.ColumnName
                        LocalSpeciesErrorProvider.SetError(txtLocalUV1,
                                                        _SpeciesRow.GetColumnError(_ErrorColumn))

                    Case _LocalSpeciesDataTable.LocalSpecies_UV2Column.ColumnName
                        LocalSpeciesErrorProvider.SetError(txtLocalUV2,
                                                        _SpeciesRow.GetColumnError(_ErrorColumn))

                    Case _LocalSpeciesDataTable.LocalSpecies_UV3Column.ColumnName
                        LocalSpeciesErrorProvider.SetError(txtLocalUV3,
                                                        _SpeciesRow.GetColumnError(_ErrorColumn))
                End Select
            Next


        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Applies the same mapping to the aux row linked to the current local row, placing its errors
    ''' on the parent controls. It returns early for master-linked or unlinked rows.
    ''' </summary>
    Private Sub ShowAuxSpeciesErrors()
        Try
            If Me.dtgLocalSpecies.SelectedRows.Count <> 1 Then
                Return
            End If

            Dim _SpeciesRow As DataAccessModule.PELTALINDataAccess.PELTALINDataSet.LocalSpeciesRow = GetCurrentLocalSpeciesRow()

            If _SpeciesRow Is Nothing Then
                Return
            End If

            Dim _AuxSpeciesRow As DataAccessModule.PELTALINDataAccess.PELTALINDataSet.AuxSpeciesRow = _SpeciesRow.AuxSpeciesRow

            If _AuxSpeciesRow Is Nothing Then
                Return
            End If

            Dim _AuxSpeciesDataTable As DataAccessModule.PELTALINDataAccess.PELTALINDataSet.AuxSpeciesDataTable = My.Application.CurrentPELTALINDataInstance.DataSet.AuxSpecies


            ' now show any errors that may exist
            For Each _ErrorColumn In _AuxSpeciesRow.GetColumnsInError()
                Select Case _ErrorColumn.ColumnName
                    Case _AuxSpeciesDataTable.AuxSpecies_SymbolColumn.ColumnName
                        LocalSpeciesErrorProvider.SetError(txtParentSymbol,
                            _AuxSpeciesRow.GetColumnError(_ErrorColumn))

                    Case _AuxSpeciesDataTable.AuxSpecies_ScientificNameColumn.ColumnName
                        LocalSpeciesErrorProvider.SetError(txtParentScientificName,
                            _AuxSpeciesRow.GetColumnError(_ErrorColumn))

                    Case _AuxSpeciesDataTable.AuxSpecies_ITIS_TSNColumn.ColumnName
                        LocalSpeciesErrorProvider.SetError(txtParentITIS_TSN,
                            _AuxSpeciesRow.GetColumnError(_ErrorColumn))

                    Case _AuxSpeciesDataTable.AuxSpecies_FamilyColumn.ColumnName
                        LocalSpeciesErrorProvider.SetError(txtParentFamily,
                            _AuxSpeciesRow.GetColumnError(_ErrorColumn))

                    Case _AuxSpeciesDataTable.AuxSpecies_GenusColumn.ColumnName
                        LocalSpeciesErrorProvider.SetError(txtParentGenus,
                            _AuxSpeciesRow.GetColumnError(_ErrorColumn))

                    Case _AuxSpeciesDataTable.AuxSpecies_NotBiologicalColumn.ColumnName
                        LocalSpeciesErrorProvider.SetError(chkParentNotBiological,
                            _AuxSpeciesRow.GetColumnError(_ErrorColumn))
                End Select
            Next
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub


#End Region


#Region "Methods to support the ancestor class"

    ''' <summary>
    ''' Gives the base class the local row being edited, which is Nothing when there is no current
    ''' row.
    ''' </summary>
    Public Overrides ReadOnly Property CurrentEditRow As System.Data.DataRow
        Get
            Return GetCurrentLocalSpeciesRow()
        End Get
    End Property

    ''' <summary>
    ''' Returns False for a Reader, for a No answer, or when the save fails. It returns True when
    ''' the base VerifyClose check declines, when there is no current row, when the species is in
    ''' use, or when an exception occurs. Otherwise it returns the result of Save_Changes.
    ''' </summary>
    Public Overrides Function Delete_Records() As Boolean
        Try
            ' Every level equal to or above Reader is refused, so roles that may write must have
            ' lower enum values than Reader.
            If My.Application.gbl_UserAccessLevel >= PELTALINUserRole.Reader Then
                MessageBox.Show("Users assigned the Reader role cannot save changes to the database.",
                                "User Assigned Reader Role",
                                MessageBoxButtons.OK,
                                MessageBoxIcon.Warning)
                Return False
            End If

            If MyBase.VerifyClose(My.Application.gbl_UserAccessLevel) = True Then
                ' Enable the user to delete a record.
                Dim _MessageText As String = "Are you sure you would like to delete this local species?"

                Dim ResponseValue As DialogResult

                Dim _LocalSpeciesRow As DataAccessModule.PELTALINDataAccess.PELTALINDataSet.LocalSpeciesRow = GetCurrentLocalSpeciesRow()

                If _LocalSpeciesRow Is Nothing Then
                    Return True
                End If

                ' verify that the species guid is not in use by method data attribute data
                If My.Application.CurrentPELTALINDataInstance.IsSpeciesGuidInUse(_LocalSpeciesRow.LocalSpecies_GUID, My.Application.gbl_SpeciesMethodAttDataTypeGUID) Then
                    MessageBox.Show("This species has been used in method data. You may not delete it.",
                                    "Can't Delete",
                                    MessageBoxButtons.OK,
                                    MessageBoxIcon.Stop)
                    Return True
                End If

                ' The second button (No) is the default, so pressing Enter does not delete.
                ResponseValue = MessageBox.Show(_MessageText, "Delete Species?", MessageBoxButtons.YesNo,
                                                MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2)

                Select Case ResponseValue
                    Case Windows.Forms.DialogResult.Yes
                        ' The aux link is read before the local row is handed to the mark-deleted
                        ' helper, so the related row is found while the local row is still intact.
                        Dim _AuxSpeciesRow As DataAccessModule.PELTALINDataAccess.PELTALINDataSet.AuxSpeciesRow = _LocalSpeciesRow.AuxSpeciesRow

                        Utils.MarkDeleted_Helpers.LocalSpeciesMarkDeleted(_LocalSpeciesRow)

                        If _AuxSpeciesRow IsNot Nothing Then
                            Utils.MarkDeleted_Helpers.AuxSpeciesMarkDeleted(_AuxSpeciesRow)
                        End If

                        ' reflect the parent value of the current row
                        RespondToRowChanged()

                        ' Save these changes to the database
                        Return Save_Changes()
                    Case Windows.Forms.DialogResult.No
                        Return False
                End Select
            Else
                Return True
            End If

        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            Return True
        End Try
    End Function

    ''' <summary>
    ''' Commits any pending edits on both binding sources. It then walks every local row that has an
    ''' aux link and copies the aux ITIS TSN, scientific name and symbol into the matching LSParent
    ''' columns. An aux value of null leaves the local column as it is.
    ''' </summary>
    Protected Overrides Sub EndEdit()
        Try
            Me.LocalSpeciesBindingSource.EndEdit()
            Me.AuxSpeciesBindingSource.EndEdit()

            Dim _Row As DataAccessModule.PELTALINDataAccess.PELTALINDataSet.LocalSpeciesRow
            For Each _Row In My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies
                Dim _AuxSpeciesRow As DataAccessModule.PELTALINDataAccess.PELTALINDataSet.AuxSpeciesRow = _Row.AuxSpeciesRow
                If _AuxSpeciesRow IsNot Nothing Then
                    ' force check the local species rows to match the aux species rows
                    ' parent itis
                    If Not _AuxSpeciesRow.IsAuxSpecies_ITIS_TSNNull AndAlso Not _Row("LSParent_ITIS_TSN").Equals(_AuxSpeciesRow.AuxSpecies_ITIS_TSN) Then
                        _Row("LSParent_ITIS_TSN") = _AuxSpeciesRow.AuxSpecies_ITIS_TSN
                    End If
                    ' parent sci
                    If Not _AuxSpeciesRow.IsAuxSpecies_ScientificNameNull AndAlso Not _AuxSpeciesRow.AuxSpecies_ScientificName.Equals(_Row("LSParent_ScientificName")) Then
                        _Row("LSParent_ScientificName") = _AuxSpeciesRow.AuxSpecies_ScientificName
                    End If
                    ' parent symbol
                    If Not _AuxSpeciesRow.IsAuxSpecies_SymbolNull AndAlso Not _Row("LSParent_Symbol").Equals(_AuxSpeciesRow.AuxSpecies_Symbol) Then
                        _Row("LSParent_Symbol") = _AuxSpeciesRow.AuxSpecies_Symbol
                    End If
                End If
            Next
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Runs in a fixed order: role check, commit and sync of parent values, display of errors,
    ''' error check, and only then the save. If there are no changes it returns True without
    ''' touching the database.
    ''' </summary>
    Public Overrides Function Save_Changes() As Boolean
        Try
            If My.Application.gbl_UserAccessLevel >= PELTALINUserRole.Reader Then
                MessageBox.Show("Users assigned the Reader role cannot save changes to the database.",
                                "User Assigned Reader Role",
                                MessageBoxButtons.OK,
                                MessageBoxIcon.Warning)
                Return False
            End If

            ' Must run before the error check, because committing edits can raise the very errors
            ' checked for below.
            EndEdit()

            ' Errors are put on the controls before the check below, so the user can see which
            ' fields block the save.
            ShowAuxSpeciesErrors()
            ShowLocalSpeciesErrors()

            ' validate the data in the species tables
            If My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies.HasErrors _
                Or My.Application.CurrentPELTALINDataInstance.DataSet.AuxSpecies.HasErrors _
                Or My.Application.CurrentPELTALINDataInstance.DataSet.MM_LocalSpecies_SpeciesPickList.HasErrors Then

                MessageBox.Show("The species list has errors." & System.Environment.NewLine &
                                "Save cannot be committed until all the errors in the species list have been resolved.",
                                "Species List has Errors",
                                MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If

            ' The base class compares against the last save point, so without changes the database
            ' is not called.
            If MyBase.HasChanges Then
                ' persist the changes and save the current state as the save point
                Dim _ValueReturned As Boolean = My.Application.CurrentPELTALINDataInstance.UpdateLocalSpecies
                If _ValueReturned Then
                    ' Records the state just saved, so that later HasChanges checks compare
                    ' against it.
                    MyBase.SetNewSavePoint()
                    Return True
                Else
                    ' When UpdateLocalSpecies returns False, the same message as for row errors is
                    ' shown, and the save point is left unchanged.
                    MessageBox.Show("The species list has errors." & System.Environment.NewLine &
                                "Save cannot be committed until all the errors in the species list have been resolved.",
                                "Species List has Errors",
                                MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return False
                End If
            Else
                Return True
            End If
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Function


#End Region

End Class
End Namespace
