Imports PELTALIN.DataAccessModule.PELTALINDataAccess
Imports PELTALIN.DataAccessModule.ProtocolManagerDataAccess
Imports PELTALIN.ErrorModule

Namespace WinControls.Species
    ''' <summary>
    ''' Replaces one local species by another in the data of one method, within one project unit,
    ''' macro plot or sample event (the data instance's ReplaceGuidInMethodAnd* routines).
    ''' </summary>
    Public Class SpeciesReplacement
        Inherits System.Windows.Forms.Form

        ''' <summary>
        ''' The method list holds only methods with a species attribute. It is filled once, in the
        ''' constructor.
        ''' </summary>
        Private cboMethod As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Width = 300}
        ''' <summary>
        ''' WithEvents lets a change of scope refill cboTarget through
        ''' cboScope_SelectedIndexChanged.
        ''' </summary>
        Private WithEvents cboScope As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Width = 300}
        Private cboTarget As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Width = 300}
        Private cboOldSpecies As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Width = 300}
        Private cboNewSpecies As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Width = 300}
        Private WithEvents btnReplace As New Button With {.Text = "Replace", .AutoSize = True}

        Public Sub New()
            Dim layout As New TableLayoutPanel With {.Dock = DockStyle.Fill, .ColumnCount = 2, .Padding = New Padding(8)}
            Dim btnClose As New Button With {.Text = "Close", .DialogResult = DialogResult.Cancel, .AutoSize = True}
            ' Captions and inputs are parallel arrays: entry i goes to row i, caption in column 0
            ' and input in column 1. The empty caption sits beside cboTarget, whose meaning
            ' follows the scope.
            Dim captions() As String = {"Method:", "Replace in:", "", "Species to replace:", "Replace with:"}
            Dim inputs() As Control = {cboMethod, cboScope, cboTarget, cboOldSpecies, cboNewSpecies}
            For i As Integer = 0 To inputs.Length - 1
                layout.Controls.Add(New Label With {.Text = captions(i), .AutoSize = True, .Anchor = AnchorStyles.Left}, 0, i)
                layout.Controls.Add(inputs(i), 1, i)
            Next
            Dim pnlButtons As New FlowLayoutPanel With {.FlowDirection = FlowDirection.RightToLeft, .AutoSize = True}
            pnlButtons.Controls.AddRange(New Control() {btnClose, btnReplace})
            ' The button panel goes in the row after the last input, row 5 for the five inputs.
            layout.Controls.Add(pnlButtons, 1, inputs.Length)
            Me.Controls.Add(layout)
            Me.Text = "Replace Species in Method Data"
            Me.CancelButton = btnClose
            Me.ClientSize = New Size(460, 210)
            Me.StartPosition = FormStartPosition.CenterParent

            ' Only the methods that hold a species attribute can be chosen.
            Dim dataInstance As IDataInstance = My.Application.CurrentPELTALINDataInstance
            ' Exit For stops at the first species attribute, so a method with several species
            ' attributes is listed once.
            For Each methodRow As PMDataSet.MethodRow In dataInstance.ProtocolDataInstance.DataSet.Method
                For Each attributeRow As PMDataSet.MethodAttributeRow In methodRow.GetMethodAttributeRows
                    If attributeRow.MethodAtt_DataType_GUID = My.Application.gbl_SpeciesMethodAttDataTypeGUID Then
                        cboMethod.Items.Add(New ListItem(methodRow.Method_Name, methodRow.Method_GUID))
                        Exit For
                    End If
                Next
            Next
            ' The positions 0, 1 and 2 are what both Select Case blocks test. Keep this order in
            ' step with them.
            cboScope.Items.AddRange(New Object() {"Project Unit", "Macro Plot", "Sample Event"})
            FillSpeciesList(cboOldSpecies)
            FillSpeciesList(cboNewSpecies)
            ' Setting the index last raises SelectedIndexChanged, which fills cboTarget with
            ' project units before the form is shown.
            cboScope.SelectedIndex = 0
        End Sub

        ''' <summary>
        ''' A choice of a combo box: its text and the GUID it stands for.
        ''' </summary>
        Friend Class ListItem
            ''' <summary>
            ''' ToString returns Text, so the combo displays Text and its Text property matches it.
            ''' The confirmation messages build on that.
            ''' </summary>
            Public ReadOnly Text As String
            Public ReadOnly Value As Guid
            Public Sub New(ByVal text As String, ByVal value As Guid)
                Me.Text = text
                Me.Value = value
            End Sub
            Public Overrides Function ToString() As String
                Return Text
            End Function
        End Class

        ''' <summary>
        ''' Lists the administrative unit's local species by symbol and common name.
        ''' </summary>
        Friend Shared Sub FillSpeciesList(ByVal combo As ComboBox)
            ' Clearing first lets the same combo be filled again without duplicate entries.
            combo.Items.Clear()
            Dim items As New List(Of ListItem)
            For Each speciesRow As PELTALINDataSet.LocalSpeciesRow In My.Application.CurrentPELTALINDataInstance.DataSet.LocalSpecies
                ' Reading fields of a deleted or detached row would throw or show stale data, so
                ' such rows are skipped.
                If speciesRow.RowState = DataRowState.Deleted OrElse speciesRow.RowState = DataRowState.Detached Then Continue For
                ' For symbol "AB12" and common name "Oak", the text becomes "AB12 - Oak". With no
                ' symbol it is " - Oak". With neither it is an empty string.
                Dim text As String = If(speciesRow.IsLocalSpecies_SymbolNull, "", speciesRow.LocalSpecies_Symbol)
                If Not speciesRow.IsLocalSpecies_CommonNameNull Then text &= " - " & speciesRow.LocalSpecies_CommonName
                items.Add(New ListItem(text, speciesRow.LocalSpecies_GUID))
            Next
            ' The sort uses the current culture and ignores case, so "ab" and "AB" sort together.
            items.Sort(Function(a, b) String.Compare(a.Text, b.Text, StringComparison.CurrentCultureIgnoreCase))
            combo.Items.AddRange(items.ToArray)
        End Sub

        Private Sub cboScope_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboScope.SelectedIndexChanged
            Try
                ' The old targets are cleared so that a change of scope never mixes project units,
                ' plots and events.
                cboTarget.Items.Clear()
                Dim dataSet As PELTALINDataSet = My.Application.CurrentPELTALINDataInstance.DataSet
                Select Case cboScope.SelectedIndex
                    Case 0
                        ' An empty filter selects every row, sorted by name. Select's default row
                        ' state leaves deleted rows out.
                        For Each row As PELTALINDataSet.ProjectUnitRow In dataSet.ProjectUnit.Select("", "ProjectUnit_Name")
                            cboTarget.Items.Add(New ListItem(row.ProjectUnit_Name, row.ProjectUnit_GUID))
                        Next
                    Case 1
                        For Each row As PELTALINDataSet.MacroPlotRow In dataSet.MacroPlot.Select("", "MacroPlot_Name")
                            cboTarget.Items.Add(New ListItem(row.MacroPlot_Name, row.MacroPlot_GUID))
                        Next
                    Case 2
                        ' Sample events are sorted by date and labelled "plot name - yyyy/MM/dd".
                        ' If the plot GUID matches no macro plot, the label is the date alone.
                        For Each row As PELTALINDataSet.SampleEventRow In dataSet.SampleEvent.Select("", "SampleEvent_Date")
                            Dim plotRow As PELTALINDataSet.MacroPlotRow = dataSet.MacroPlot.FindByMacroPlot_GUID(row.SampleEvent_Plot_GUID)
                            Dim plotName As String = If(plotRow Is Nothing, "", plotRow.MacroPlot_Name & " - ")
                            cboTarget.Items.Add(New ListItem(plotName & Format(row.SampleEvent_Date, "yyyy/MM/dd"), row.SampleEvent_GUID))
                        Next
                End Select
            Catch ex As Exception
                ExceptionHandling.LogExceptionInHandler(ex, False)
            End Try
        End Sub

        Private Sub btnReplace_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnReplace.Click
            Try
                ' All four choices are checked before the casts below, because a cast of Nothing
                ' to ListItem and its Value read would fail.
                If cboMethod.SelectedItem Is Nothing OrElse cboTarget.SelectedItem Is Nothing OrElse cboOldSpecies.SelectedItem Is Nothing OrElse cboNewSpecies.SelectedItem Is Nothing Then
                    MsgBox("Choose the method, where to replace, and both species.", MsgBoxStyle.Exclamation, Me.Text)
                    Return
                End If
                Dim methodGuid As Guid = CType(cboMethod.SelectedItem, ListItem).Value
                Dim targetGuid As Guid = CType(cboTarget.SelectedItem, ListItem).Value
                Dim oldGuid As Guid = CType(cboOldSpecies.SelectedItem, ListItem).Value
                Dim newGuid As Guid = CType(cboNewSpecies.SelectedItem, ListItem).Value
                If oldGuid = newGuid Then
                    MsgBox("The two species are the same.", MsgBoxStyle.Exclamation, Me.Text)
                    Return
                End If
                ' The message is built from the combos' Text, which is the selected ListItem's
                ' text.
                If MsgBox("Replace " & cboOldSpecies.Text & " with " & cboNewSpecies.Text & " in " & cboMethod.Text & " of " & cboTarget.Text & "?", MsgBoxStyle.OkCancel, Me.Text) <> MsgBoxResult.Ok Then Return

                Cursor.Current = Cursors.WaitCursor
                Dim dataInstance As IDataInstance = My.Application.CurrentPELTALINDataInstance
                ' The species data type GUID is passed with the method, target and both species
                ' GUIDs to whichever routine the scope selects.
                Dim speciesType As Guid = My.Application.gbl_SpeciesMethodAttDataTypeGUID
                Dim replaced As Integer
                Select Case cboScope.SelectedIndex
                    Case 0 : replaced = dataInstance.ReplaceGuidInMethodAndProjectUnit(methodGuid, targetGuid, oldGuid, newGuid, speciesType)
                    Case 1 : replaced = dataInstance.ReplaceGuidInMethodAndMacroPlot(methodGuid, targetGuid, oldGuid, newGuid, speciesType)
                    ' Case Else takes index 2, "Sample Event". cboScope always has an item
                    ' selected after the constructor.
                    Case Else : replaced = dataInstance.ReplaceGuidInMethodAndSampleEvent(methodGuid, targetGuid, oldGuid, newGuid, speciesType)
                End Select
                Cursor.Current = Cursors.Default
                MsgBox(replaced & " record(s) changed.", MsgBoxStyle.Information, Me.Text)
            Catch ex As Exception
                ExceptionHandling.LogExceptionInHandler(ex, False)
            End Try
        End Sub
    End Class
End Namespace
