Imports System.Data
Imports System.Windows.Forms
Imports PELTALIN.DataAccessModule.PELTALINDataAccess
Imports PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINDataSet
Imports PELTALIN.DataAccessModule.ProtocolManagerDataAccess
Imports PELTALIN.DataAccessModule.ProtocolManagerDataAccess.PMDataSet
Imports PELTALIN.DataAccessModule

Namespace Utils
    Public Module DataGridView_Helpers

#Region " FormatGrid "

        ''' <summary>
        ''' Picks a formatter by comparing Table.TableName with the table names of the given
        ''' PELTALINDataSet instance, then casts Table to that typed table. A table with no matching
        ''' case reaches Case Else. Its exception is caught at once and logged, so the grid keeps
        ''' its existing layout.
        ''' </summary>
        Public Sub FormatGrid(ByRef DataGrid As DataGridView, _
                              ByVal PELTALINDataSet As PELTALINDataSet, _
                              ByVal Table As DataTable)
            Try
                Select Case Table.TableName
                    Case PELTALINDataSet.LU_LifeForm.TableName
                        FormatLU_LifeFormGrid(DataGrid, DirectCast(Table, LU_LifeFormDataTable))
                    Case PELTALINDataSet.LocalSpecies.TableName
                        FormatLocalSpeciesGrid(DataGrid, DirectCast(Table, LocalSpeciesDataTable))
                    Case Else
                        ' Thrown only to route an unsupported table into the shared logging path
                        ' below.
                        Throw New NotImplementedException
                End Select
            Catch ex As Exception
                ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub

        ''' <summary>
        ''' Same dispatch as the PELTALINDataSet overload, for the protocol manager tables. Unknown
        ''' tables are logged and the grid is left unformatted.
        ''' </summary>
        Public Sub FormatGrid(ByRef DataGrid As DataGridView, _
                              ByVal ProtocolManagerDataSet As PMDataSet, _
                              ByVal Table As DataTable)
            Try
                Select Case Table.TableName
                    Case ProtocolManagerDataSet.MethodAttributeCode.TableName
                        FormatMethodAttributeCodeGrid(DataGrid, DirectCast(Table, MethodAttributeCodeDataTable))
                    Case ProtocolManagerDataSet.SampleAttributeCode.TableName
                        FormatSampleAttributeCodeGrid(DataGrid, DirectCast(Table, SampleAttributeCodeDataTable))
                    Case Else
                        Throw New NotImplementedException
                End Select
            Catch ex As Exception
                ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try

        End Sub

#Region "PELTALINDataSet Tables - Grid Formats"

        ''' <summary>
        ''' Hides the GUID key and shows Name then Description at display positions 0 and 1, both
        ''' unsortable. Any other columns keep their current settings.
        ''' </summary>
        Private Sub FormatLU_LifeFormGrid(ByRef DataGrid As DataGridView, _
                                          ByVal Table As LU_LifeFormDataTable)
            Try
                ' DataGridViewColumnCollection returns Nothing for an unknown name. Setting a
                ' property on a missing column therefore throws, and the remaining steps in this
                ' Try block are skipped.
                With DataGrid.Columns(Table.LU_LifeForm_GUIDColumn.ColumnName)
                    .Visible = False
                End With

                With DataGrid.Columns(Table.LU_LifeForm_NameColumn.ColumnName)
                    .HeaderText = "Name"
                    .DisplayIndex = 0
                    .SortMode = DataGridViewColumnSortMode.NotSortable
                End With

                With DataGrid.Columns(Table.LU_LifeForm_DescriptionColumn.ColumnName)
                    .HeaderText = "Description"
                    .DisplayIndex = 1
                    .SortMode = DataGridViewColumnSortMode.NotSortable
                End With
            Catch ex As Exception
                ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub
        ''' <summary>
        ''' Hides every column first, then reveals only Symbol, Scientific Name and Common Name in
        ''' that order. Any column added to the table later stays hidden without changing this
        ''' method.
        ''' </summary>
        Private Sub FormatLocalSpeciesGrid(ByRef DataGrid As DataGridView, _
                                           ByVal Table As LocalSpeciesDataTable)
            Try
                ' Running display position for the revealed columns, starting at 0.
                Dim ColumnIndex As Integer = 0
                For Each Col As DataGridViewColumn In DataGrid.Columns
                    With Col
                        .Visible = False
                        ' Each column in turn is moved to the last display slot. For columns A, B,
                        ' C shown in that order, moving A, then B, then C to index 2 ends with A,
                        ' B, C again. Hidden columns therefore keep their relative order behind
                        ' the revealed ones.
                        .DisplayIndex = DataGrid.Columns.Count - 1
                    End With
                Next

                With DataGrid.Columns(Table.LocalSpecies_SymbolColumn.ColumnName)
                    .HeaderText = "Symbol"
                    .DisplayIndex = ColumnIndex
                    .Visible = True
                End With
                ColumnIndex += 1

                ' This name is not taken from the LocalSpecies table. The column exists only when
                ' the grid's source supplies it, so it is checked before use, unlike the other
                ' lookups.
                Dim LU_ScientificName_ColumnName As String = "LSparent_ScientificName"
                If DataGrid.Columns.Item(LU_ScientificName_ColumnName) _
                        IsNot Nothing Then
                    With DataGrid.Columns(LU_ScientificName_ColumnName)
                        .HeaderText = "Scientific Name"
                        .DisplayIndex = ColumnIndex
                        .Visible = True
                    End With
                End If
                ' Incremented whether or not the scientific name column exists, so Common Name
                ' always targets display index 2.
                ColumnIndex += 1

                With DataGrid.Columns(Table.LocalSpecies_CommonNameColumn.ColumnName)
                    .HeaderText = "Common Name"
                    .DisplayIndex = ColumnIndex
                    .Visible = True
                End With
                ColumnIndex += 1

            Catch ex As Exception
                ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub
#End Region
#Region "PMDataSet Tables - Grid Formats"

        ''' <summary>
        ''' Hides the GUID key, both MethodAttribute key columns, Order and Active. Shows Code, Text
        ''' and Description at positions 0, 1 and 2 with sorting disabled.
        ''' </summary>
        Private Sub FormatMethodAttributeCodeGrid(ByRef DataGrid As DataGridView, _
                                                  ByVal Table As MethodAttributeCodeDataTable)
            Try

                ' Make ID and FK hidden
                With DataGrid.Columns(Table.MethodAttributeCode_GUIDColumn.ColumnName)
                    .Visible = False
                End With
                With DataGrid.Columns(Table.MethodAttributeCode_MethodAttribute_IDColumn.ColumnName)
                    .Visible = False
                End With
                With DataGrid.Columns(Table.MethodAttributeCode_MethodAttribute_GUIDColumn.ColumnName)
                    .Visible = False
                End With

                With DataGrid.Columns(Table.MethodAttributeCode_CodeColumn.ColumnName)
                    .HeaderText = "Code"
                    .DisplayIndex = 0
                    .SortMode = DataGridViewColumnSortMode.NotSortable
                End With

                With DataGrid.Columns(Table.MethodAttributeCode_TextColumn.ColumnName)
                    .HeaderText = "Text"
                    .DisplayIndex = 1
                    .SortMode = DataGridViewColumnSortMode.NotSortable
                End With

                ' Header text is set even though the column is hidden, so it reads correctly if
                ' the grid later shows it.
                With DataGrid.Columns(Table.MethodAttributeCode_OrderColumn.ColumnName)
                    .HeaderText = "Order"
                    .Visible = False
                End With

                With DataGrid.Columns(Table.MethodAttributeCode_ActiveColumn.ColumnName)
                    .HeaderText = "Active"
                    .Visible = False
                End With

                With DataGrid.Columns(Table.MethodAttributeCode_DescriptionColumn.ColumnName)
                    .HeaderText = "Description"
                    .DisplayIndex = 2
                    .SortMode = DataGridViewColumnSortMode.NotSortable
                End With
            Catch ex As Exception
                ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
        End Sub
        ''' <summary>
        ''' Same layout as the MethodAttributeCode grid but with a single SampleAttribute key column
        ''' to hide. Description keeps its default sort mode here.
        ''' </summary>
        Private Sub FormatSampleAttributeCodeGrid(ByRef DataGrid As DataGridView, _
                                                  ByVal Table As SampleAttributeCodeDataTable)
            Try

                ' Make ID and FK hidden
                With DataGrid.Columns(Table.SampleAttributeCode_GUIDColumn.ColumnName)
                    .Visible = False
                End With
                With DataGrid.Columns(Table.SampleAttributeCode_SampleAttribute_GUIDColumn.ColumnName)
                    .Visible = False
                End With

                With DataGrid.Columns(Table.SampleAttributeCode_CodeColumn.ColumnName)
                    .HeaderText = "Code"
                    .DisplayIndex = 0
                    .SortMode = DataGridViewColumnSortMode.NotSortable
                End With

                With DataGrid.Columns(Table.SampleAttributeCode_TextColumn.ColumnName)
                    .HeaderText = "Text"
                    .DisplayIndex = 1
                    .SortMode = DataGridViewColumnSortMode.NotSortable
                End With

                With DataGrid.Columns(Table.SampleAttributeCode_ActiveColumn.ColumnName)
                    .HeaderText = "Active"
                    .Visible = False
                End With


                With DataGrid.Columns(Table.SampleAttributeCode_OrderColumn.ColumnName)
                    .HeaderText = "Order"
                    .Visible = False
                End With


                ' No SortMode is set, so this column may still sort on header click while Code and
                ' Text cannot.
                With DataGrid.Columns(Table.SampleAttributeCode_DescriptionColumn.ColumnName)
                    .HeaderText = "Description"
                    .DisplayIndex = 2
                End With
            Catch ex As Exception
                ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try

        End Sub
#End Region

#End Region

        ''' <summary>
        ''' Depth-first search that returns InputControl itself if it is a DataGridView. Otherwise
        ''' it returns the first grid found among its descendants, exploring each child's whole
        ''' subtree before the next sibling. Returns Nothing when the tree holds no grid.
        ''' </summary>
        Public Function GetDataGridViewInControl(ByVal InputControl As Windows.Forms.Control) As DataGridView
            Try
                If TypeOf InputControl Is DataGridView Then
                    Return DirectCast(InputControl, DataGridView)
                Else
                    ' Children are visited in Controls collection order, so with two grids the one
                    ' under the earlier child wins.
                    For Each ctrl As Control In InputControl.Controls
                        Dim dgv As DataGridView = GetDataGridViewInControl(ctrl)
                        If Not dgv Is Nothing Then
                            Return dgv
                        End If
                    Next
                    Return Nothing
                End If
            Catch ex As Exception
                ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
            End Try
            ' Reached only after a caught exception, such as a Nothing InputControl failing on its
            ' Controls property.
            Return Nothing
        End Function

    End Module
End Namespace
