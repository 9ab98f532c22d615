Namespace SummaryReports
    ''' <summary>
    ''' The FuelCalc/FOFEM export of Analysis_Builder: the tree list (.tre), the photo list (.pho) and the
    ''' direct-entry fuel loads, one table each, with the columns in the order they are written to the files.
    ''' </summary>
    Public Class FuelCalcDataSet
        Inherits DataSet

        Private _TreeList As TreeListDataTable
        Private _Photos As PhotosDataTable
        Private _DirectEntry As DirectEntryDataTable

        ''' <summary>
        ''' Builds the whole schema up front. Each table's constructor defines its own columns, then
        ''' the table is added to Tables in a fixed order: TreeList at index 0, Photos at 1,
        ''' DirectEntry at 2. The three table names differ, so Tables.Add raises no duplicate-name
        ''' error; a new table whose name clashes with one of them would.
        ''' </summary>
        Public Sub New()
            ' DataSetName becomes the root element name if the set is written out with WriteXml,
            ' so renaming it changes that XML.
            Me.DataSetName = "FuelCalcDataSet"
            _TreeList = New TreeListDataTable
            ' Adding the table sets its DataSet to this set. A DataTable can belong to only one
            ' DataSet, so this same instance cannot also be added to another set.
            Me.Tables.Add(_TreeList)
            _Photos = New PhotosDataTable
            ' Photos is added only after TreeList is already in Tables, which is what puts it at
            ' index 1.
            Me.Tables.Add(_Photos)
            _DirectEntry = New DirectEntryDataTable
            ' DirectEntry is added last, at index 2; anything that walks Tables by position sees
            ' TreeList, Photos, DirectEntry in that order.
            Me.Tables.Add(_DirectEntry)
        End Sub

        ''' <summary>
        ''' There is no setter. Callers fill the table that already exists rather than swapping in
        ''' another, so this property and the Tables entry always name the same object.
        ''' </summary>
        Public ReadOnly Property TreeList() As TreeListDataTable
            Get
                Return _TreeList
            End Get
        End Property

        ''' <summary>
        ''' Returns the same PhotosDataTable instance the constructor put in Tables("Photos").
        ''' </summary>
        Public ReadOnly Property Photos() As PhotosDataTable
            Get
                Return _Photos
            End Get
        End Property

        ''' <summary>
        ''' Returns the same DirectEntryDataTable instance the constructor put in
        ''' Tables("DirectEntry").
        ''' </summary>
        Public ReadOnly Property DirectEntry() As DirectEntryDataTable
            Get
                Return _DirectEntry
            End Get
        End Property

        ''' <summary>The TreeList table: one column per value the callers write.</summary>
        Public Class TreeListDataTable
            Inherits TypedTableBase(Of TreeListRow)

            ''' <summary>
            ''' Adds seventeen columns in the order listed here, which is the order they are written
            ''' to the file. Columns.Add leaves AllowDBNull at True and sets no DefaultValue, so
            ''' every column of a fresh row holds DBNull until a caller assigns it.
            ''' </summary>
            Public Sub New()
                Me.TableName = "TreeList"
                ' PlotId, MonStatus and MonStatusOrder are the first three columns of all three
                ' tables; the Photos table spells the first one PlotID.
                Me.Columns.Add("PlotId", GetType(String))
                Me.Columns.Add("MonStatus", GetType(String))
                ' MonStatusOrder and CKR are this table's only Integer columns; the other columns
                ' are String or Decimal.
                Me.Columns.Add("MonStatusOrder", GetType(Integer))
                Me.Columns.Add("TreeSpecies", GetType(String))
                ' TreeList measurement columns are Decimal, while the DirectEntry loads are
                ' Double. Each getter casts to its own column's type, so changing a column's type
                ' here means changing the matching row property as well.
                Me.Columns.Add("TreeExpansionFactor", GetType(Decimal))
                Me.Columns.Add("TreeStatus", GetType(String))
                Me.Columns.Add("Diameter", GetType(Decimal))
                Me.Columns.Add("TreeHeight", GetType(Decimal))
                Me.Columns.Add("CrownRatio", GetType(Decimal))
                Me.Columns.Add("CrownClass", GetType(String))
                Me.Columns.Add("CrownBaseHeight", GetType(Decimal))
                Me.Columns.Add("BoleCharHeight", GetType(Decimal))
                ' The column name keeps its leading and trailing underscores, and the row property
                ' looks it up by this exact string. Renaming only one of the two makes the lookup
                ' fail with an ArgumentException.
                Me.Columns.Add("_CrownScorch_", GetType(Decimal))
                Me.Columns.Add("ScorchHeight", GetType(Decimal))
                Me.Columns.Add("CKR", GetType(Integer))
                Me.Columns.Add("BeetleDamage", GetType(String))
                ' EquationType is the last column, at position 16 counting from zero.
                Me.Columns.Add("EquationType", GetType(String))
            End Sub

            ''' <summary>
            ''' NewRow builds the row through the NewRowFromBuilder override below, so this cast to
            ''' TreeListRow always holds. The row comes back detached and only joins the table once
            ''' it is passed to AddTreeListRow.
            ''' </summary>
            Public Function NewTreeListRow() As TreeListRow
                Return CType(Me.NewRow(), TreeListRow)
            End Function

            ''' <summary>
            ''' Rows.Add raises an error for a row that is already in a table, whether this one or
            ''' another. No constraints are defined, so columns a caller never set are simply stored
            ''' as DBNull.
            ''' </summary>
            Public Sub AddTreeListRow(ByVal row As TreeListRow)
                Me.Rows.Add(row)
            End Sub

            ''' <summary>
            ''' DataTable calls this for each new row, including rows made by NewRow and
            ''' Rows.Add(values). That is why every row in this table is a TreeListRow.
            ''' </summary>
            Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
                Return New TreeListRow(builder)
            End Function

            ''' <summary>
            ''' DataTable uses this type when it creates row arrays for the table, so those arrays
            ''' are typed as TreeListRow.
            ''' </summary>
            Protected Overrides Function GetRowType() As System.Type
                Return GetType(TreeListRow)
            End Function
        End Class

        ''' <summary>
        ''' Each property reads and writes its column by name through the DataRow indexer, casting
        ''' the stored Object back to the column's type.
        ''' </summary>
        Public Class TreeListRow
            Inherits DataRow

            ''' <summary>
            ''' The DataRowBuilder comes only from a DataTable, so instances are created through
            ''' TreeListDataTable.NewTreeListRow and never directly.
            ''' </summary>
            Friend Sub New(ByVal builder As DataRowBuilder)
                MyBase.New(builder)
            End Sub

            ''' <summary>
            ''' CType of a DBNull value to String throws InvalidCastException. PlotId can therefore
            ''' be read only after it has been set, or after IsNull("PlotId") returns False.
            ''' </summary>
            Public Property PlotId() As String
                Get
                    Return CType(Me("PlotId"), String)
                End Get
                Set(ByVal value As String)
                    Me("PlotId") = value
                End Set
            End Property

            Public Property MonStatus() As String
                Get
                    Return CType(Me("MonStatus"), String)
                End Get
                Set(ByVal value As String)
                    Me("MonStatus") = value
                End Set
            End Property

            ''' <summary>
            ''' An unset MonStatusOrder is DBNull, not 0, so reading it on a fresh row throws rather
            ''' than returning zero.
            ''' </summary>
            Public Property MonStatusOrder() As Integer
                Get
                    Return CType(Me("MonStatusOrder"), Integer)
                End Get
                Set(ByVal value As Integer)
                    Me("MonStatusOrder") = value
                End Set
            End Property

            Public Property TreeSpecies() As String
                Get
                    Return CType(Me("TreeSpecies"), String)
                End Get
                Set(ByVal value As String)
                    Me("TreeSpecies") = value
                End Set
            End Property

            ''' <summary>
            ''' The setter stores a Decimal in a Decimal column, and the getter unboxes it with
            ''' CType; a value such as 12.5D comes back unchanged.
            ''' </summary>
            Public Property TreeExpansionFactor() As Decimal
                Get
                    Return CType(Me("TreeExpansionFactor"), Decimal)
                End Get
                Set(ByVal value As Decimal)
                    Me("TreeExpansionFactor") = value
                End Set
            End Property

            Public Property TreeStatus() As String
                Get
                    Return CType(Me("TreeStatus"), String)
                End Get
                Set(ByVal value As String)
                    Me("TreeStatus") = value
                End Set
            End Property

            ''' <summary>
            ''' Diameter is the only TreeList column with a typed null check, IsDiameterNull below,
            ''' so callers can test it before reading.
            ''' </summary>
            Public Property Diameter() As Decimal
                Get
                    Return CType(Me("Diameter"), Decimal)
                End Get
                Set(ByVal value As Decimal)
                    Me("Diameter") = value
                End Set
            End Property

            Public Property TreeHeight() As Decimal
                Get
                    Return CType(Me("TreeHeight"), Decimal)
                End Get
                Set(ByVal value As Decimal)
                    Me("TreeHeight") = value
                End Set
            End Property

            ''' <summary>
            ''' Like every Decimal property here, the getter throws on an unset column;
            ''' DataRow.IsNull("CrownRatio") tests for that first.
            ''' </summary>
            Public Property CrownRatio() As Decimal
                Get
                    Return CType(Me("CrownRatio"), Decimal)
                End Get
                Set(ByVal value As Decimal)
                    Me("CrownRatio") = value
                End Set
            End Property

            Public Property CrownClass() As String
                Get
                    Return CType(Me("CrownClass"), String)
                End Get
                Set(ByVal value As String)
                    Me("CrownClass") = value
                End Set
            End Property

            Public Property CrownBaseHeight() As Decimal
                Get
                    Return CType(Me("CrownBaseHeight"), Decimal)
                End Get
                Set(ByVal value As Decimal)
                    Me("CrownBaseHeight") = value
                End Set
            End Property

            Public Property BoleCharHeight() As Decimal
                Get
                    Return CType(Me("BoleCharHeight"), Decimal)
                End Get
                Set(ByVal value As Decimal)
                    Me("BoleCharHeight") = value
                End Set
            End Property

            ''' <summary>
            ''' The property name matches the underscored column name, so the indexer string and the
            ''' property stay identical.
            ''' </summary>
            Public Property _CrownScorch_() As Decimal
                Get
                    Return CType(Me("_CrownScorch_"), Decimal)
                End Get
                Set(ByVal value As Decimal)
                    Me("_CrownScorch_") = value
                End Set
            End Property

            Public Property ScorchHeight() As Decimal
                Get
                    Return CType(Me("ScorchHeight"), Decimal)
                End Get
                Set(ByVal value As Decimal)
                    Me("ScorchHeight") = value
                End Set
            End Property

            ''' <summary>
            ''' CKR is stored as Integer; the getter throws on DBNull the same way MonStatusOrder
            ''' does.
            ''' </summary>
            Public Property CKR() As Integer
                Get
                    Return CType(Me("CKR"), Integer)
                End Get
                Set(ByVal value As Integer)
                    Me("CKR") = value
                End Set
            End Property

            Public Property BeetleDamage() As String
                Get
                    Return CType(Me("BeetleDamage"), String)
                End Get
                Set(ByVal value As String)
                    Me("BeetleDamage") = value
                End Set
            End Property

            ''' <summary>
            ''' Reads the last TreeList column by name, so its position in the table does not affect
            ''' this property.
            ''' </summary>
            Public Property EquationType() As String
                Get
                    Return CType(Me("EquationType"), String)
                End Get
                Set(ByVal value As String)
                    Me("EquationType") = value
                End Set
            End Property

            ''' <summary>
            ''' True while Diameter still holds DBNull. On a fresh row from NewTreeListRow this
            ''' returns True, and reading Diameter would throw.
            ''' </summary>
            Public Function IsDiameterNull() As Boolean
                Return Me.IsNull("Diameter")
            End Function
        End Class

        ''' <summary>The Photos table: one column per value the callers write.</summary>
        Public Class PhotosDataTable
            Inherits TypedTableBase(Of PhotosRow)

            ''' <summary>
            ''' Six columns, in the order they are written to the photo list: the three key columns,
            ''' then Filename, Azimuth and Comments.
            ''' </summary>
            Public Sub New()
                Me.TableName = "Photos"
                Me.Columns.Add("PlotID", GetType(String))
                Me.Columns.Add("MonStatus", GetType(String))
                Me.Columns.Add("MonStatusOrder", GetType(Integer))
                Me.Columns.Add("Filename", GetType(String))
                ' Azimuth is the table's only Decimal column; the rest are String except
                ' MonStatusOrder, which is Integer.
                Me.Columns.Add("Azimuth", GetType(Decimal))
                Me.Columns.Add("Comments", GetType(String))
            End Sub

            ''' <summary>
            ''' The NewRowFromBuilder override makes this cast hold. The row stays detached until it
            ''' is passed to AddPhotosRow.
            ''' </summary>
            Public Function NewPhotosRow() As PhotosRow
                Return CType(Me.NewRow(), PhotosRow)
            End Function

            ''' <summary>
            ''' Like AddTreeListRow, this raises an error for a row that already belongs to a table;
            ''' unset columns stay DBNull.
            ''' </summary>
            Public Sub AddPhotosRow(ByVal row As PhotosRow)
                Me.Rows.Add(row)
            End Sub

            ''' <summary>
            ''' Makes every row created by this table a PhotosRow, so that NewPhotosRow's cast
            ''' cannot fail.
            ''' </summary>
            Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
                Return New PhotosRow(builder)
            End Function

            ''' <summary>
            ''' Gives the row type DataTable uses when it builds row arrays for this table.
            ''' </summary>
            Protected Overrides Function GetRowType() As System.Type
                Return GetType(PhotosRow)
            End Function
        End Class

        Public Class PhotosRow
            Inherits DataRow

            ''' <summary>
            ''' Like the other row classes, this needs a DataRowBuilder that only the table
            ''' supplies, so rows come from NewPhotosRow.
            ''' </summary>
            Friend Sub New(ByVal builder As DataRowBuilder)
                MyBase.New(builder)
            End Sub

            ''' <summary>
            ''' Looks up the column by the spelling PlotID, matching the name this table's
            ''' constructor gave it.
            ''' </summary>
            Public Property PlotID() As String
                Get
                    Return CType(Me("PlotID"), String)
                End Get
                Set(ByVal value As String)
                    Me("PlotID") = value
                End Set
            End Property

            Public Property MonStatus() As String
                Get
                    Return CType(Me("MonStatus"), String)
                End Get
                Set(ByVal value As String)
                    Me("MonStatus") = value
                End Set
            End Property

            Public Property MonStatusOrder() As Integer
                Get
                    Return CType(Me("MonStatusOrder"), Integer)
                End Get
                Set(ByVal value As Integer)
                    Me("MonStatusOrder") = value
                End Set
            End Property

            Public Property Filename() As String
                Get
                    Return CType(Me("Filename"), String)
                End Get
                Set(ByVal value As String)
                    Me("Filename") = value
                End Set
            End Property

            ''' <summary>
            ''' Throws InvalidCastException if Azimuth was never set; there is no typed null check,
            ''' but DataRow.IsNull("Azimuth") works.
            ''' </summary>
            Public Property Azimuth() As Decimal
                Get
                    Return CType(Me("Azimuth"), Decimal)
                End Get
                Set(ByVal value As Decimal)
                    Me("Azimuth") = value
                End Set
            End Property

            ''' <summary>
            ''' Comments is String, so an unset value still throws when read, because CType cannot
            ''' turn DBNull into a String.
            ''' </summary>
            Public Property Comments() As String
                Get
                    Return CType(Me("Comments"), String)
                End Get
                Set(ByVal value As String)
                    Me("Comments") = value
                End Set
            End Property
        End Class

        ''' <summary>The DirectEntry table: one column per value the callers write.</summary>
        Public Class DirectEntryDataTable
            Inherits TypedTableBase(Of DirectEntryRow)

            ''' <summary>
            ''' 43 columns: the three key columns, then 40 Double loads. Counted: 3 + 6
            ''' (TotalDuffLoad to HundredHour) + 25 ThousandHour columns + 9 grass, shrub, lichen,
            ''' moss and pile columns = 43.
            ''' </summary>
            Public Sub New()
                Me.TableName = "DirectEntry"
                Me.Columns.Add("PlotId", GetType(String))
                Me.Columns.Add("MonStatus", GetType(String))
                Me.Columns.Add("MonStatusOrder", GetType(Integer))
                ' Every load column is Double, unlike the Decimal measurements in TreeList, and
                ' the row properties read and write Double to match.
                Me.Columns.Add("TotalDuffLoad", GetType(Double))
                Me.Columns.Add("DuffDepth", GetType(Double))
                Me.Columns.Add("LitterLoad", GetType(Double))
                Me.Columns.Add("OneHour", GetType(Double))
                Me.Columns.Add("TenHour", GetType(Double))
                Me.Columns.Add("HundredHour", GetType(Double))
                ' The 25 ThousandHour columns run with the Dc number outermost and the Sz number
                ' innermost, starting at position 9. Dc d, Sz s sits at 9 + 5*(d-1) + (s-1); for
                ' example, Dc3Sz2 is at 9 + 10 + 1 = 20.
                Me.Columns.Add("ThousandHourDc1Sz1", GetType(Double))
                Me.Columns.Add("ThousandHourDc1Sz2", GetType(Double))
                Me.Columns.Add("ThousandHourDc1Sz3", GetType(Double))
                Me.Columns.Add("ThousandHourDc1Sz4", GetType(Double))
                Me.Columns.Add("ThousandHourDc1Sz5", GetType(Double))
                Me.Columns.Add("ThousandHourDc2Sz1", GetType(Double))
                Me.Columns.Add("ThousandHourDc2Sz2", GetType(Double))
                Me.Columns.Add("ThousandHourDc2Sz3", GetType(Double))
                Me.Columns.Add("ThousandHourDc2Sz4", GetType(Double))
                Me.Columns.Add("ThousandHourDc2Sz5", GetType(Double))
                Me.Columns.Add("ThousandHourDc3Sz1", GetType(Double))
                Me.Columns.Add("ThousandHourDc3Sz2", GetType(Double))
                Me.Columns.Add("ThousandHourDc3Sz3", GetType(Double))
                Me.Columns.Add("ThousandHourDc3Sz4", GetType(Double))
                Me.Columns.Add("ThousandHourDc3Sz5", GetType(Double))
                Me.Columns.Add("ThousandHourDc4Sz1", GetType(Double))
                Me.Columns.Add("ThousandHourDc4Sz2", GetType(Double))
                Me.Columns.Add("ThousandHourDc4Sz3", GetType(Double))
                Me.Columns.Add("ThousandHourDc4Sz4", GetType(Double))
                Me.Columns.Add("ThousandHourDc4Sz5", GetType(Double))
                Me.Columns.Add("ThousandHourDc5Sz1", GetType(Double))
                Me.Columns.Add("ThousandHourDc5Sz2", GetType(Double))
                Me.Columns.Add("ThousandHourDc5Sz3", GetType(Double))
                Me.Columns.Add("ThousandHourDc5Sz4", GetType(Double))
                Me.Columns.Add("ThousandHourDc5Sz5", GetType(Double))
                ' The last nine columns follow ThousandHourDc5Sz5, which sits at position 33, so
                ' they fill positions 34 through 42.
                Me.Columns.Add("GrassLoadDead", GetType(Double))
                Me.Columns.Add("GrassLoadLive", GetType(Double))
                Me.Columns.Add("ShrubLoadDead", GetType(Double))
                Me.Columns.Add("ShrubLoadLive", GetType(Double))
                Me.Columns.Add("LichenLoad", GetType(Double))
                Me.Columns.Add("LiveMossLoad", GetType(Double))
                Me.Columns.Add("DeadMossLoad", GetType(Double))
                Me.Columns.Add("FractionGroundAreaPileCovered", GetType(Double))
                ' PileLoadWholePlot is the 43rd and last column, at position 42.
                Me.Columns.Add("PileLoadWholePlot", GetType(Double))
            End Sub

            ''' <summary>
            ''' The NewRowFromBuilder override makes the cast hold. The row is detached, every
            ''' column is DBNull, and it must be passed to AddDirectEntryRow to join the table.
            ''' </summary>
            Public Function NewDirectEntryRow() As DirectEntryRow
                Return CType(Me.NewRow(), DirectEntryRow)
            End Function

            ''' <summary>
            ''' Adds the row with whatever values it holds; no constraints are defined, so loads
            ''' left unset are kept as DBNull.
            ''' </summary>
            Public Sub AddDirectEntryRow(ByVal row As DirectEntryRow)
                Me.Rows.Add(row)
            End Sub

            ''' <summary>
            ''' Makes every row this table creates a DirectEntryRow, which NewDirectEntryRow's cast
            ''' relies on.
            ''' </summary>
            Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
                Return New DirectEntryRow(builder)
            End Function

            ''' <summary>
            ''' Gives the row type DataTable uses when it builds row arrays for this table.
            ''' </summary>
            Protected Overrides Function GetRowType() As System.Type
                Return GetType(DirectEntryRow)
            End Function
        End Class

        Public Class DirectEntryRow
            Inherits DataRow

            ''' <summary>
            ''' Like the other row classes, this needs a DataRowBuilder from the table, so rows come
            ''' from NewDirectEntryRow.
            ''' </summary>
            Friend Sub New(ByVal builder As DataRowBuilder)
                MyBase.New(builder)
            End Sub

            Public Property PlotId() As String
                Get
                    Return CType(Me("PlotId"), String)
                End Get
                Set(ByVal value As String)
                    Me("PlotId") = value
                End Set
            End Property

            Public Property MonStatus() As String
                Get
                    Return CType(Me("MonStatus"), String)
                End Get
                Set(ByVal value As String)
                    Me("MonStatus") = value
                End Set
            End Property

            Public Property MonStatusOrder() As Integer
                Get
                    Return CType(Me("MonStatusOrder"), Integer)
                End Get
                Set(ByVal value As Integer)
                    Me("MonStatusOrder") = value
                End Set
            End Property

            ''' <summary>
            ''' CType of DBNull to Double throws InvalidCastException, and this table has no typed
            ''' null checks; DataRow.IsNull with the column name tests a load before it is read.
            ''' </summary>
            Public Property TotalDuffLoad() As Double
                Get
                    Return CType(Me("TotalDuffLoad"), Double)
                End Get
                Set(ByVal value As Double)
                    Me("TotalDuffLoad") = value
                End Set
            End Property

            Public Property DuffDepth() As Double
                Get
                    Return CType(Me("DuffDepth"), Double)
                End Get
                Set(ByVal value As Double)
                    Me("DuffDepth") = value
                End Set
            End Property

            Public Property LitterLoad() As Double
                Get
                    Return CType(Me("LitterLoad"), Double)
                End Get
                Set(ByVal value As Double)
                    Me("LitterLoad") = value
                End Set
            End Property

            Public Property OneHour() As Double
                Get
                    Return CType(Me("OneHour"), Double)
                End Get
                Set(ByVal value As Double)
                    Me("OneHour") = value
                End Set
            End Property

            Public Property TenHour() As Double
                Get
                    Return CType(Me("TenHour"), Double)
                End Get
                Set(ByVal value As Double)
                    Me("TenHour") = value
                End Set
            End Property

            Public Property HundredHour() As Double
                Get
                    Return CType(Me("HundredHour"), Double)
                End Get
                Set(ByVal value As Double)
                    Me("HundredHour") = value
                End Set
            End Property

            ''' <summary>
            ''' Each of the 25 ThousandHour properties uses a string literal that must match its
            ''' column name exactly; a typo fails at run time, not at compile time.
            ''' </summary>
            Public Property ThousandHourDc1Sz1() As Double
                Get
                    Return CType(Me("ThousandHourDc1Sz1"), Double)
                End Get
                Set(ByVal value As Double)
                    Me("ThousandHourDc1Sz1") = value
                End Set
            End Property

            Public Property ThousandHourDc1Sz2() As Double
                Get
                    Return CType(Me("ThousandHourDc1Sz2"), Double)
                End Get
                Set(ByVal value As Double)
                    Me("ThousandHourDc1Sz2") = value
                End Set
            End Property

            Public Property ThousandHourDc1Sz3() As Double
                Get
                    Return CType(Me("ThousandHourDc1Sz3"), Double)
                End Get
                Set(ByVal value As Double)
                    Me("ThousandHourDc1Sz3") = value
                End Set
            End Property

            Public Property ThousandHourDc1Sz4() As Double
                Get
                    Return CType(Me("ThousandHourDc1Sz4"), Double)
                End Get
                Set(ByVal value As Double)
                    Me("ThousandHourDc1Sz4") = value
                End Set
            End Property

            Public Property ThousandHourDc1Sz5() As Double
                Get
                    Return CType(Me("ThousandHourDc1Sz5"), Double)
                End Get
                Set(ByVal value As Double)
                    Me("ThousandHourDc1Sz5") = value
                End Set
            End Property

            Public Property ThousandHourDc2Sz1() As Double
                Get
                    Return CType(Me("ThousandHourDc2Sz1"), Double)
                End Get
                Set(ByVal value As Double)
                    Me("ThousandHourDc2Sz1") = value
                End Set
            End Property

            Public Property ThousandHourDc2Sz2() As Double
                Get
                    Return CType(Me("ThousandHourDc2Sz2"), Double)
                End Get
                Set(ByVal value As Double)
                    Me("ThousandHourDc2Sz2") = value
                End Set
            End Property

            Public Property ThousandHourDc2Sz3() As Double
                Get
                    Return CType(Me("ThousandHourDc2Sz3"), Double)
                End Get
                Set(ByVal value As Double)
                    Me("ThousandHourDc2Sz3") = value
                End Set
            End Property

            Public Property ThousandHourDc2Sz4() As Double
                Get
                    Return CType(Me("ThousandHourDc2Sz4"), Double)
                End Get
                Set(ByVal value As Double)
                    Me("ThousandHourDc2Sz4") = value
                End Set
            End Property

            Public Property ThousandHourDc2Sz5() As Double
                Get
                    Return CType(Me("ThousandHourDc2Sz5"), Double)
                End Get
                Set(ByVal value As Double)
                    Me("ThousandHourDc2Sz5") = value
                End Set
            End Property

            Public Property ThousandHourDc3Sz1() As Double
                Get
                    Return CType(Me("ThousandHourDc3Sz1"), Double)
                End Get
                Set(ByVal value As Double)
                    Me("ThousandHourDc3Sz1") = value
                End Set
            End Property

            Public Property ThousandHourDc3Sz2() As Double
                Get
                    Return CType(Me("ThousandHourDc3Sz2"), Double)
                End Get
                Set(ByVal value As Double)
                    Me("ThousandHourDc3Sz2") = value
                End Set
            End Property

            Public Property ThousandHourDc3Sz3() As Double
                Get
                    Return CType(Me("ThousandHourDc3Sz3"), Double)
                End Get
                Set(ByVal value As Double)
                    Me("ThousandHourDc3Sz3") = value
                End Set
            End Property

            Public Property ThousandHourDc3Sz4() As Double
                Get
                    Return CType(Me("ThousandHourDc3Sz4"), Double)
                End Get
                Set(ByVal value As Double)
                    Me("ThousandHourDc3Sz4") = value
                End Set
            End Property

            Public Property ThousandHourDc3Sz5() As Double
                Get
                    Return CType(Me("ThousandHourDc3Sz5"), Double)
                End Get
                Set(ByVal value As Double)
                    Me("ThousandHourDc3Sz5") = value
                End Set
            End Property

            Public Property ThousandHourDc4Sz1() As Double
                Get
                    Return CType(Me("ThousandHourDc4Sz1"), Double)
                End Get
                Set(ByVal value As Double)
                    Me("ThousandHourDc4Sz1") = value
                End Set
            End Property

            Public Property ThousandHourDc4Sz2() As Double
                Get
                    Return CType(Me("ThousandHourDc4Sz2"), Double)
                End Get
                Set(ByVal value As Double)
                    Me("ThousandHourDc4Sz2") = value
                End Set
            End Property

            Public Property ThousandHourDc4Sz3() As Double
                Get
                    Return CType(Me("ThousandHourDc4Sz3"), Double)
                End Get
                Set(ByVal value As Double)
                    Me("ThousandHourDc4Sz3") = value
                End Set
            End Property

            Public Property ThousandHourDc4Sz4() As Double
                Get
                    Return CType(Me("ThousandHourDc4Sz4"), Double)
                End Get
                Set(ByVal value As Double)
                    Me("ThousandHourDc4Sz4") = value
                End Set
            End Property

            Public Property ThousandHourDc4Sz5() As Double
                Get
                    Return CType(Me("ThousandHourDc4Sz5"), Double)
                End Get
                Set(ByVal value As Double)
                    Me("ThousandHourDc4Sz5") = value
                End Set
            End Property

            Public Property ThousandHourDc5Sz1() As Double
                Get
                    Return CType(Me("ThousandHourDc5Sz1"), Double)
                End Get
                Set(ByVal value As Double)
                    Me("ThousandHourDc5Sz1") = value
                End Set
            End Property

            Public Property ThousandHourDc5Sz2() As Double
                Get
                    Return CType(Me("ThousandHourDc5Sz2"), Double)
                End Get
                Set(ByVal value As Double)
                    Me("ThousandHourDc5Sz2") = value
                End Set
            End Property

            Public Property ThousandHourDc5Sz3() As Double
                Get
                    Return CType(Me("ThousandHourDc5Sz3"), Double)
                End Get
                Set(ByVal value As Double)
                    Me("ThousandHourDc5Sz3") = value
                End Set
            End Property

            Public Property ThousandHourDc5Sz4() As Double
                Get
                    Return CType(Me("ThousandHourDc5Sz4"), Double)
                End Get
                Set(ByVal value As Double)
                    Me("ThousandHourDc5Sz4") = value
                End Set
            End Property

            Public Property ThousandHourDc5Sz5() As Double
                Get
                    Return CType(Me("ThousandHourDc5Sz5"), Double)
                End Get
                Set(ByVal value As Double)
                    Me("ThousandHourDc5Sz5") = value
                End Set
            End Property

            ''' <summary>
            ''' The grass, shrub, lichen and moss properties read and write Double columns by name,
            ''' in the same way as the ThousandHour ones.
            ''' </summary>
            Public Property GrassLoadDead() As Double
                Get
                    Return CType(Me("GrassLoadDead"), Double)
                End Get
                Set(ByVal value As Double)
                    Me("GrassLoadDead") = value
                End Set
            End Property

            Public Property GrassLoadLive() As Double
                Get
                    Return CType(Me("GrassLoadLive"), Double)
                End Get
                Set(ByVal value As Double)
                    Me("GrassLoadLive") = value
                End Set
            End Property

            Public Property ShrubLoadDead() As Double
                Get
                    Return CType(Me("ShrubLoadDead"), Double)
                End Get
                Set(ByVal value As Double)
                    Me("ShrubLoadDead") = value
                End Set
            End Property

            Public Property ShrubLoadLive() As Double
                Get
                    Return CType(Me("ShrubLoadLive"), Double)
                End Get
                Set(ByVal value As Double)
                    Me("ShrubLoadLive") = value
                End Set
            End Property

            Public Property LichenLoad() As Double
                Get
                    Return CType(Me("LichenLoad"), Double)
                End Get
                Set(ByVal value As Double)
                    Me("LichenLoad") = value
                End Set
            End Property

            Public Property LiveMossLoad() As Double
                Get
                    Return CType(Me("LiveMossLoad"), Double)
                End Get
                Set(ByVal value As Double)
                    Me("LiveMossLoad") = value
                End Set
            End Property

            Public Property DeadMossLoad() As Double
                Get
                    Return CType(Me("DeadMossLoad"), Double)
                End Get
                Set(ByVal value As Double)
                    Me("DeadMossLoad") = value
                End Set
            End Property

            ''' <summary>
            ''' Stored as a plain Double; the setter stores whatever number it is given.
            ''' </summary>
            Public Property FractionGroundAreaPileCovered() As Double
                Get
                    Return CType(Me("FractionGroundAreaPileCovered"), Double)
                End Get
                Set(ByVal value As Double)
                    Me("FractionGroundAreaPileCovered") = value
                End Set
            End Property

            ''' <summary>
            ''' Reads and writes the final column by name; an unset value throws when read, like
            ''' every other DirectEntry load.
            ''' </summary>
            Public Property PileLoadWholePlot() As Double
                Get
                    Return CType(Me("PileLoadWholePlot"), Double)
                End Get
                Set(ByVal value As Double)
                    Me("PileLoadWholePlot") = value
                End Set
            End Property
        End Class
    End Class
End Namespace
