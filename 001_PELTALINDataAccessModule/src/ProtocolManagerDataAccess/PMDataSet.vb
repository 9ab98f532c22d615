' Validates Method Attribute rows as they are edited, and supplies an XML schema type for a typed
' table when the data set is serialized. Column edits raise ColumnChanging, which routes each
' column by name to its own validation routine. Each routine first clears that column's earlier
' error text, then records a new one on the row when the proposed value breaks a rule. After a row
' changes, every column check runs again against the row's current values, so rules that read
' other columns are rechecked. Errors are stored with SetColumnError rather than thrown, and
' exceptions inside the handlers are logged and swallowed.
Namespace ProtocolManagerDataAccess
Partial Public Class PMDataSet
    Inherits Global.System.Data.DataSet

    Partial Public Class MethodAttributeCodeDataTable
        Inherits Global.System.Data.TypedTableBase(Of MethodAttributeCodeRow)
        
        ''' <summary>
        ''' Builds the complex type that describes this table for XML serialization. It is an open
        ''' sequence that admits any number of XSD elements followed by one diffgram element, plus
        ''' fixed attributes naming the data set's namespace and the table type. As a side effect it
        ''' adds the data set's schema to the supplied set. It skips that step when a schema with
        ''' the same target namespace and byte-for-byte identical serialized text is already
        ''' registered, so the same schema is not added twice.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            ' The type and sequence built here are returned on every path; only whether the data
            ' set's schema is added to xs varies.
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            ' A fresh data set is created only to read its Namespace and serializable schema; it
            ' holds no rows.
            Dim ds As PMDataSet = New PMDataSet()
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            ' MinOccurs 0 with MaxOccurs Decimal.MaxValue lets the XSD section repeat any number
            ' of times, including none.
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            ' MaxOccurs keeps its default of 1, so the diffgram element must appear exactly once.
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = "namespace"
            ' A fixed attribute value means an instance must carry exactly the data set's
            ' namespace string.
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            ' Also fixed, so an instance must name exactly this table type.
            attribute2.FixedValue = "MethodAttributeCodeDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            ' The duplicate test below compares this schema's serialized bytes, not object
            ' identity.
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            ' Only a set that already holds this target namespace can contain a duplicate;
            ' otherwise the schema is added straight away.
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Try 
                    Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                    ' The data set's schema is written into s1 once, while each candidate is
                    ' rewritten into s2.
                    dsSchema.Write(s1)
                    ' Only schemas registered under the same target namespace are enumerated, so
                    ' unrelated schemas in xs are never compared.
                    Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                    Do While schemas.MoveNext
                        schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                        ' Truncating s2 before each write stops bytes from an earlier, longer
                        ' candidate from lingering.
                        s2.SetLength(0)
                        schema.Write(s2)
                        ' Streams of different lengths cannot be identical, so the byte walk is
                        ' skipped for them.
                        If (s1.Length = s2.Length) Then
                            s1.Position = 0
                            s2.Position = 0
                            
                            ' Reads both streams in step until a byte differs or s1 runs out. For
                            ' example, two equal 3-byte streams advance s1.Position to 3, which
                            ' equals its length.
                            Do While ((s1.Position <> s1.Length)  _
                                        AndAlso (s1.ReadByte = s2.ReadByte))
                                
                                
                            Loop
                            ' Reaching the end of s1 counts as a match, so the method returns
                            ' before adding the schema.
                            If (s1.Position = s1.Length) Then
                                Return type
                            End If
                        End If
                        
                    Loop
                Finally
                    ' Closing both streams in Finally releases them on the early return as well as
                    ' on an exception.
                    If (Not (s1) Is Nothing) Then
                        s1.Close
                    End If
                    If (Not (s2) Is Nothing) Then
                        s2.Close
                    End If
                End Try
            End If
            ' Reached only when no registered schema matched; this is the one path that adds to
            ' the set.
            xs.Add(dsSchema)
            Return type
        End Function
    End Class
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class MethodAttributeDataTable
        Inherits Global.System.Data.TypedTableBase(Of MethodAttributeRow)
        
        'handles the change column event for the MethodAtt table row
        Private Sub MethodAttributeDataTable_ColumnChanging(ByVal sender As System.Object, ByVal e As System.Data.DataColumnChangeEventArgs) Handles Me.ColumnChanging
            ' A failure in routing or in a validator is caught here, so it cannot abort the column
            ' edit itself.
            Try
                ' Routing is by column name; a column with no case here gets no validation at all.
                Select Case e.Column.ColumnName
                    Case MethodAtt_GUIDColumn.ColumnName
                        MethodAtt_GUIDValidation(sender, e)
                    Case MethodAtt_Method_GUIDColumn.ColumnName
                        MethodAtt_Method_GUIDValidation(sender, e)
                    Case MethodAtt_FieldNameColumn.ColumnName
                        MethodAtt_FieldNameValidation(sender, e)
                    Case MethodAtt_CaptionColumn.ColumnName
                        MethodAtt_CaptionValidation(sender, e)
                    Case MethodAtt_OrderColumn.ColumnName
                        MethodAtt_OrderValidation(sender, e)
                    Case MethodAtt_Unit_GUIDColumn.ColumnName
                        MethodAtt_Unit_GUIDValidation(sender, e)
                    Case MethodAtt_DataType_GUIDColumn.ColumnName
                        MethodAtt_DataType_GUIDValidation(sender, e)
                    Case MethodAtt_DecimalPlacesColumn.ColumnName
                        MethodAtt_DecimalPlacesValidation(sender, e)
                    Case MethodAtt_CalculationColumn.ColumnName
                        MethodAtt_CalculationValidation(sender, e)
                    Case MethodAtt_RolldownColumn.ColumnName
                        MethodAtt_RolldownValidation(sender, e)
                    Case MethodAtt_Value_DefaultColumn.ColumnName
                        MethodAtt_Value_DefaultValidation(sender, e)
                    Case MethodAtt_Value_MinimumColumn.ColumnName
                        MethodAtt_Value_MinimumValidation(sender, e)
                    Case MethodAtt_Value_MaximumColumn.ColumnName
                        MethodAtt_Value_MaximumValidation(sender, e)
                    Case MethodAtt_Value_LengthColumn.ColumnName
                        MethodAtt_Value_LengthValidation(sender, e)
                    Case MethodAtt_AllowNullColumn.ColumnName
                        MethodAtt_AllowNullValidation(sender, e)
                    Case MethodAtt_VisibleColumn.ColumnName
                        MethodAtt_VisibleValidation(sender, e)
                    Case MethodAtt_DescriptionColumn.ColumnName
                        MethodAtt_DescriptionValidation(sender, e)
                    Case MethodAtt_DataLevel_GUIDColumn.ColumnName
                        MethodAtt_DataLevel_GUIDValidation(sender, e)
                    Case MethodAtt_DisplayLengthColumn.ColumnName
                        MethodAtt_DisplayLengthValidation(sender, e)
                    Case MethodAtt_LimitToListColumn.ColumnName
                        MethodAtt_LimitToListValidation(sender, e)
                End Select
            Catch ex As Exception
                ' The exception is not rethrown, so the edit proceeds with whatever error text was
                ' set before the failure.
                ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
                'this should never fail even if error handling does
            End Try
        End Sub
        'handles the change row event
        'the reason we use this is to re-run validation rules that may not get run due to field dependencies.
        Private Sub MethodAttributeDataTable_MethodAttributeRowChanged(ByVal sender As Object, ByVal e As PMDataSet.MethodAttributeRowChangeEvent) Handles Me.MethodAttributeRowChanged
            ' Exceptions from row-level revalidation are logged and swallowed in the same way as
            ' in the column handler.
            Try
                ' Revalidation runs only for an edit of a live row. Rollbacks, the Add action, and
                ' rows that are deleted, unchanged (for example after a Commit) or detached are
                ' skipped. A Change on a row in the Modified or Added state passes.
                If (e.Action <> DataRowAction.Rollback) And (e.Action <> DataRowAction.Add) _
                    And (e.Row.RowState <> DataRowState.Deleted) And (e.Row.RowState <> DataRowState.Unchanged) _
                    And (e.Row.RowState <> DataRowState.Detached) Then
                    ' Every column is rechecked, not just the edited one, because the FieldName
                    ' uniqueness rule also reads MethodAtt_Method_GUID. Changing only the method
                    ' would otherwise leave a stale duplicate error, or miss a new one.
                    For Each column As DataColumn In e.Row.Table.Columns
                        ' The current value is passed as the proposed value, so each validator
                        ' judges what the row now holds. This calls the handler directly and does
                        ' not raise ColumnChanging.
                        MethodAttributeDataTable_ColumnChanging(sender, New System.Data.DataColumnChangeEventArgs(e.Row, column, e.Row.Item(column)))
                    Next
                End If
            Catch ex As Exception
                ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
                'this should never fail even if error handling does
            End Try
        End Sub

        'the was do the column validations
        '--------------------------------
        Private Sub MethodAtt_GUIDValidation(ByVal sender As System.Object, ByVal e As System.Data.DataColumnChangeEventArgs)
            Try
                'reset the error code
                If e.Row.GetColumnError(e.Column) <> Nothing Then
                    ' GetColumnError returns an empty string when there is no error, and VB
                    ' compares a string with Nothing as if it were empty. So this clear runs only
                    ' when error text exists, and a value that has become valid drops its old
                    ' message.
                    e.Row.SetColumnError(e.Column, Nothing)
                End If

                ' The primary key must have a value; the null test is delegated to the shared
                ' helper, which receives the whole event args.
                If DataAccessModule.ValidationClasses.GenericValidation.isNullOrNothing(e) Then
                    e.Row.SetColumnError(e.Column, "The Primary Key cannot be null.")
                    Exit Sub
                End If
            Catch ex As Exception
                ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
                'this should never fail even if error handling does
            End Try
        End Sub
        Private Sub MethodAtt_Method_GUIDValidation(ByVal sender As System.Object, ByVal e As System.Data.DataColumnChangeEventArgs)
            Try
                'reset the error code
                If e.Row.GetColumnError(e.Column) <> Nothing Then
                    e.Row.SetColumnError(e.Column, Nothing)
                End If

                ' Each row must belong to a method; this same GUID scopes the FieldName uniqueness
                ' search.
                If DataAccessModule.ValidationClasses.GenericValidation.isNullOrNothing(e) Then
                    e.Row.SetColumnError(e.Column, "Method relationship GUID cannot be null.")
                    Exit Sub
                End If


            Catch ex As Exception
                ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
                'this should never fail even if error handling does
            End Try
        End Sub
        'performs validation to make sure that the value proposed for the FieldName column of a MethodAttribute entry is
        'unique to the combination of method & field (an attribute must be unique to the method it relates to)
        Private Sub MethodAtt_FieldNameValidation(ByVal sender As System.Object, ByVal e As System.Data.DataColumnChangeEventArgs)
            ' Checks run in order: null, then empty, then uniqueness within the same method. The
            ' first failure exits, so only one message is stored.
            Try
                'reset the error code
                If e.Row.GetColumnError(e.Column) <> Nothing Then
                    e.Row.SetColumnError(e.Column, Nothing)
                End If
                If DataAccessModule.ValidationClasses.GenericValidation.isNullOrNothing(e) Then
                    e.Row.SetColumnError(e.Column, "Name cannot be null.")
                    Exit Sub
                Else
                    ' ProposedValue is non-null on this branch, so ToString can be called; "" has
                    ' length 0 and is rejected.
                    If e.ProposedValue.ToString.Length < 1 Then
                        e.Row.SetColumnError(e.Column, "Name cannot be empty.")
                        Exit Sub
                    End If
                End If
                ' The typed row exposes the method GUID the row currently holds, which limits the
                ' search to that method.
                Dim mar As MethodAttributeRow = CType(e.Row, MethodAttributeRow)
                'need to make sure the proposed value is unique to this method
                Dim codeView As DataView = New DataView(e.Row.Table)
                ' The filter matches rows of this table that have the proposed name under the same
                ' method. Single quotes are doubled for the filter syntax; for example, a name
                ' Op's becomes 'Op''s'.
                codeView.RowFilter = e.Column.ColumnName & " = '" & e.ProposedValue.ToString.Replace("'", "''") & "' And MethodAtt_Method_GUID = '" & mar.MethodAtt_Method_GUID.ToString & "'"

                ' The view includes this row itself whenever its stored name already equals the
                ' proposed one, as during row-level revalidation. Matches are therefore told apart
                ' by primary key.
                For Each rowView As DataRowView In codeView
                    ' Only the first primary key column is compared, and its value is cast to
                    ' Guid. For example, take row K1 named pH and row K2 being renamed pH under
                    ' the same method: the view returns K1, K1's key differs from K2's, and the
                    ' error is set.
                    If Not CType(rowView(e.Row.Table.PrimaryKey(0).ColumnName), System.Guid).Equals(e.Row.Item(e.Row.Table.PrimaryKey(0).ColumnName)) Then
                        ' The loop continues after a hit, but setting the same message again
                        ' changes nothing.
                        e.Row.SetColumnError(e.Column, "Name must be unique.")
                    End If
                Next
            Catch ex As Exception
                ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
                'this should never fail even if error handling does
            End Try
        End Sub
        ''' <summary>
        ''' Caption uses the same null-then-empty rule as FieldName but has no uniqueness
        ''' requirement.
        ''' </summary>
        Private Sub MethodAtt_CaptionValidation(ByVal sender As System.Object, ByVal e As System.Data.DataColumnChangeEventArgs)
            Try
                'reset the error code
                If e.Row.GetColumnError(e.Column) <> Nothing Then
                    e.Row.SetColumnError(e.Column, Nothing)
                End If

                If DataAccessModule.ValidationClasses.GenericValidation.isNullOrNothing(e) Then
                    e.Row.SetColumnError(e.Column, "Caption cannot be null.")
                    Exit Sub
                Else
                    ' A whitespace-only caption has length above 0 and passes.
                    If e.ProposedValue.ToString.Length < 1 Then
                        e.Row.SetColumnError(e.Column, "Caption cannot be empty.")
                        Exit Sub
                    End If
                End If

            Catch ex As Exception
                ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
                'this should never fail even if error handling does
            End Try
        End Sub
        ''' <summary>
        ''' Order only clears an earlier error; any value, including null, is accepted here.
        ''' </summary>
        Private Sub MethodAtt_OrderValidation(ByVal sender As System.Object, ByVal e As System.Data.DataColumnChangeEventArgs)
            Try
                'reset the error code
                If e.Row.GetColumnError(e.Column) <> Nothing Then
                    e.Row.SetColumnError(e.Column, Nothing)
                End If

            Catch ex As Exception
                ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
                'this should never fail even if error handling does
            End Try
        End Sub
        ''' <summary>
        ''' A unit is required; the only test is for null.
        ''' </summary>
        Private Sub MethodAtt_Unit_GUIDValidation(ByVal sender As System.Object, ByVal e As System.Data.DataColumnChangeEventArgs)
            Try
                'reset the error code
                If e.Row.GetColumnError(e.Column) <> Nothing Then
                    e.Row.SetColumnError(e.Column, Nothing)
                End If

                If DataAccessModule.ValidationClasses.GenericValidation.isNullOrNothing(e) Then
                    e.Row.SetColumnError(e.Column, "Units must be set for Method Attributes, it cannot be null.")
                    Exit Sub
                End If
            Catch ex As Exception
                ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
                'this should never fail even if error handling does
            End Try
        End Sub
        ''' <summary>
        ''' A data type is required, with the same null-only test as the unit.
        ''' </summary>
        Private Sub MethodAtt_DataType_GUIDValidation(ByVal sender As System.Object, ByVal e As System.Data.DataColumnChangeEventArgs)
            Try
                'reset the error code
                If e.Row.GetColumnError(e.Column) <> Nothing Then
                    e.Row.SetColumnError(e.Column, Nothing)
                End If

                If DataAccessModule.ValidationClasses.GenericValidation.isNullOrNothing(e) Then
                    e.Row.SetColumnError(e.Column, "Data Type must be set for Method Attributes, it cannot be null.")
                    Exit Sub
                End If
            Catch ex As Exception
                ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
                'this should never fail even if error handling does
            End Try
        End Sub
        ''' <summary>
        ''' Decimal places only clears an earlier error; no range is enforced, so any count passes
        ''' here.
        ''' </summary>
        Private Sub MethodAtt_DecimalPlacesValidation(ByVal sender As System.Object, ByVal e As System.Data.DataColumnChangeEventArgs)
            Try
                'reset the error code
                If e.Row.GetColumnError(e.Column) <> Nothing Then
                    e.Row.SetColumnError(e.Column, Nothing)
                End If

            Catch ex As Exception
                ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
                'this should never fail even if error handling does
            End Try
        End Sub
        ''' <summary>
        ''' Calculation only clears an earlier error; no rule here rejects any value.
        ''' </summary>
        Private Sub MethodAtt_CalculationValidation(ByVal sender As System.Object, ByVal e As System.Data.DataColumnChangeEventArgs)
            Try
                'reset the error code
                If e.Row.GetColumnError(e.Column) <> Nothing Then
                    e.Row.SetColumnError(e.Column, Nothing)
                End If

                If e.Row.GetColumnError(e.Column) <> Nothing Then
                    Exit Sub
                End If

            Catch ex As Exception
                ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
                'this should never fail even if error handling does
            End Try
        End Sub
        ''' <summary>
        ''' Rolldown is required and is tested only for null.
        ''' </summary>
        Private Sub MethodAtt_RolldownValidation(ByVal sender As System.Object, ByVal e As System.Data.DataColumnChangeEventArgs)
            Try
                'reset the error code
                If e.Row.GetColumnError(e.Column) <> Nothing Then
                    e.Row.SetColumnError(e.Column, Nothing)
                End If

                If DataAccessModule.ValidationClasses.GenericValidation.isNullOrNothing(e) Then
                    e.Row.SetColumnError(e.Column, "Rolldown must be set for Method Attributes, it cannot be null.")
                    Exit Sub
                End If
            Catch ex As Exception
                ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
                'this should never fail even if error handling does
            End Try
        End Sub
        Private Sub MethodAtt_Value_DefaultValidation(ByVal sender As System.Object, ByVal e As System.Data.DataColumnChangeEventArgs)
            Try
                'reset the error code
                If e.Row.GetColumnError(e.Column) <> Nothing Then
                    e.Row.SetColumnError(e.Column, Nothing)
                End If

                ' Default, minimum and maximum share one validator, called with the typed row and
                ' the event args after the old error is cleared; the rules themselves live in that
                ' helper.
                DataAccessModule.ValidationClasses.AttributeDataValidation.ValidateAttributeValue(CType(e.Row, MethodAttributeRow), e)

            Catch ex As Exception
                ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
                'this should never fail even if error handling does
            End Try
        End Sub
        Private Sub MethodAtt_Value_MinimumValidation(ByVal sender As System.Object, ByVal e As System.Data.DataColumnChangeEventArgs)
            Try
                'reset the error code
                If e.Row.GetColumnError(e.Column) <> Nothing Then
                    e.Row.SetColumnError(e.Column, Nothing)
                End If

                ' The minimum goes through the same shared validator. Because RowChanged reruns
                ' all three value columns, each is checked again after any edit of the row.
                DataAccessModule.ValidationClasses.AttributeDataValidation.ValidateAttributeValue(CType(e.Row, MethodAttributeRow), e)

            Catch ex As Exception
                ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
                'this should never fail even if error handling does
            End Try
        End Sub
        Private Sub MethodAtt_Value_MaximumValidation(ByVal sender As System.Object, ByVal e As System.Data.DataColumnChangeEventArgs)
            Try
                'reset the error code
                If e.Row.GetColumnError(e.Column) <> Nothing Then
                    e.Row.SetColumnError(e.Column, Nothing)
                End If

                ' The maximum uses the same validator as the minimum and the default.
                DataAccessModule.ValidationClasses.AttributeDataValidation.ValidateAttributeValue(CType(e.Row, MethodAttributeRow), e)

            Catch ex As Exception
                ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
                'this should never fail even if error handling does
            End Try
        End Sub
        ''' <summary>
        ''' Value length only clears an earlier error; no limit is checked here.
        ''' </summary>
        Private Sub MethodAtt_Value_LengthValidation(ByVal sender As System.Object, ByVal e As System.Data.DataColumnChangeEventArgs)
            Try
                'reset the error code
                If e.Row.GetColumnError(e.Column) <> Nothing Then
                    e.Row.SetColumnError(e.Column, Nothing)
                End If

            Catch ex As Exception
                ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
                'this should never fail even if error handling does
            End Try
        End Sub
        ''' <summary>
        ''' Display length likewise only clears an earlier error.
        ''' </summary>
        Private Sub MethodAtt_DisplayLengthValidation(ByVal sender As System.Object, ByVal e As System.Data.DataColumnChangeEventArgs)
            Try
                'reset the error code
                If e.Row.GetColumnError(e.Column) <> Nothing Then
                    e.Row.SetColumnError(e.Column, Nothing)
                End If

            Catch ex As Exception
                ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
                'this should never fail even if error handling does
            End Try
        End Sub
        Private Sub MethodAtt_AllowNullValidation(ByVal sender As System.Object, ByVal e As System.Data.DataColumnChangeEventArgs)
            Try
                'reset the error code
                If e.Row.GetColumnError(e.Column) <> Nothing Then
                    e.Row.SetColumnError(e.Column, Nothing)
                End If

                ' The allow-null flag must itself be set; a null flag is reported as an error
                ' rather than read as false.
                If DataAccessModule.ValidationClasses.GenericValidation.isNullOrNothing(e) Then
                    e.Row.SetColumnError(e.Column, "Allow null must be set for Method Attributes, it cannot be null.")
                    Exit Sub
                End If
            Catch ex As Exception
                ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
                'this should never fail even if error handling does
            End Try
        End Sub
        Private Sub MethodAtt_VisibleValidation(ByVal sender As System.Object, ByVal e As System.Data.DataColumnChangeEventArgs)
            Try
                'reset the error code
                If e.Row.GetColumnError(e.Column) <> Nothing Then
                    e.Row.SetColumnError(e.Column, Nothing)
                End If

                ' Visible is required as well; a null value is reported as an error rather than
                ' read as hidden.
                If DataAccessModule.ValidationClasses.GenericValidation.isNullOrNothing(e) Then
                    e.Row.SetColumnError(e.Column, "Visible must be set for Method Attributes, it cannot be null.")
                    Exit Sub
                End If
            Catch ex As Exception
                ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
                'this should never fail even if error handling does
            End Try
        End Sub
    End Class

End Class
End Namespace
