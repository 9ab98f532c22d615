Imports PELTALIN.DataCapture.EyeFinder.Eyefinder
Imports PELTALIN.ClassLibrary.ClassStatisticalAnalysis
Imports PELTALIN.DataCapture.WinControls.Utilities
Imports System.Text.RegularExpressions
Imports System.Text
Imports System.Data.SQLite
Imports PELTALIN.ErrorModule.ExceptionHandling
Imports PELTALIN.DataAccessModule.PELTALINDataAccess

Namespace WinControls.Analysis
    Partial Public Class Analysis_Builder
        Inherits PELTALIN.ClassLibrary.WinControls.AbstractBuilderControl

#Region "FVS Export"
        ''' <summary>
        ''' This builds a new SQLite database for the simulator at the path in txtFileDirectory. It
        ''' creates four tables with their indexes, then copies stand, plot and tree rows from
        ''' WorkingDataset according to which layout radio button is checked. Last, it stores two
        ''' keyword records that point the simulator at this file. WorkingDataset is passed ByRef
        ''' but is only read here.
        ''' </summary>
        Private Sub BuildFVSSQLiteDB(ByRef WorkingDataset As PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINSummaryDataSet)
            ' This is set by either tree loop when a Stand_ID is longer than 26 characters. It is
            ' checked once, after all rows are written and the connection is closed.
            Dim Len26 As Boolean = False
            ' The command is created before the Try so that the Finally block can dispose it even
            ' when the very first statement inside the Try throws. It begins with no connection
            ' and no text. Both are assigned only after the database file has been created, and
            ' from then on this one object carries every CREATE and INSERT statement in the
            ' method.
            Dim myCommand As SQLiteCommand = New SQLiteCommand
            ' The connection is also created outside the Try, with an empty connection string, so
            ' the Finally block always has an object to dispose. Its connection string is filled
            ' in only once the file exists. After that, the method reaches it mostly through
            ' myCommand.Connection rather than through this variable.
            Dim myConnection As SQLiteConnection = New SQLiteConnection
            ' One Try covers every step from file creation to the closing warning. If any step
            ' fails, such as creating the file, opening the connection, creating a table or
            ' inserting a row, control jumps straight to the Catch and no later step runs. Each
            ' step that follows can therefore assume that everything before it succeeded.
            Try
                ' strFvsKey collects the stand-level keyword block and strGrpAddFile the
                ' plot-level one. Both are stored as plain text in FVS_GroupAddFilesAndKeywords
                ' and are not run against this database.
                Dim strFvsKey As New System.Text.StringBuilder
                ' Neither builder is touched until every stand, plot and tree row has been
                ' written. Each is then filled line by line and read once with ToString, as the
                ' value bound to the keyword insert for its group.
                Dim strGrpAddFile As New System.Text.StringBuilder

                ' SQL serves as a scratch string for the CREATE TABLE and CREATE INDEX statements
                ' only. Each row insert builds its text in two local strings of its own, so once
                ' the schema is done SQL keeps the last CREATE INDEX text and is not read again.
                Dim SQL As String
                'first lets write out the schema 

                'I will only populate the fields that have data in them.
                'the first part is to create the schema for the db tables to be used by FVS

                'Create Database with schema needed for FVS
                Dim ConString As String
                ' The text box holds the full file path, including the database file name, not
                ' just a folder. The same string is later written into both keyword records, so
                ' the stored keywords name the location used at export time.
                Dim DBLocation As String = txtFileDirectory.Text   'this is the path + db name on the hard drive at this point.
                ' Version=3 selects the SQLite 3 file format. The path is placed into the
                ' connection string as typed.
                ConString = "Data Source={0};Version=3;"
                ' String.Format puts the path where {0} stands. For a path of C:\Data\Run.db the
                ' result is Data Source=C:\Data\Run.db;Version=3; and the connection parses this
                ' text when it is opened further down.
                ConString = String.Format(ConString, DBLocation)
                ' This starts from a new empty database file at the chosen path, so the CREATE
                ' TABLE and CREATE INDEX statements below do not meet tables from an earlier
                ' export. From here on the file exists on disk, even if a later step throws.
                SQLiteConnection.CreateFile(DBLocation)
                ' The connection string is assigned only after CreateFile has made the file. When
                ' Open runs, it therefore attaches to that new empty file and not to whatever was
                ' at the path before.
                myConnection.ConnectionString = ConString
                ' Attaching the connection to the command lets Open, Close and Dispose below be
                ' reached through myCommand.Connection. Every later ExecuteNonQuery runs on this
                ' one attachment, and no second connection is opened at any point.
                myCommand.Connection = myConnection
                ' One connection and one command serve every statement that follows. Each
                ' statement replaces CommandText, and the parameters are cleared after each
                ' insert.
                myCommand.Connection.Open()

                'Create FVS required tables SQL strings
                SQL = "CREATE TABLE " & " FVS_StandInit (STAND_CN" & Space(10) & "Text, STAND_ID" & Space(11) & "Text, Variant" & Space(12) & "Text, Inv_Year" & Space(11) &
                "Integer, Groups" & Space(13) & "Text, AddFiles" & Space(11) & "Text, FVSKeyWords" & Space(8) & "Text, Project_Name" & Space(7) &
                "Text, Latitude" & Space(11) & "Real, Longitude" & Space(10) & "Real, Region" & Space(13) & "Integer, Forest" & Space(13) &
                "Integer, District" & Space(11) & "Integer, Compartment" & Space(8) & "Integer, Location" & Space(11) & "Integer, " &
                "Ecoregion" & Space(10) & "Text, PV_Code" & Space(12) & "Text, PV_Ref_Code" & Space(8) & "Integer, Age" & Space(16) & "Integer, Aspect" & Space(13) &
                "Real, Slope" & Space(14) & "Real, ElevFt" & Space(13) & "Real, Basal_Area_Factor" & Space(2) & "Real, Inv_Plot_Size" & Space(6) &
                "Real, Brk_DBH" & Space(12) & "Real, Num_Plots" & Space(10) & "Integer, NonStk_Plots" & Space(7) & "Integer, Sam_Wt" & Space(13) &
                "Real, Stk_Pcnt" & Space(11) & "Real, DG_Trans" & Space(11) & "Integer, DG_Measure" & Space(9) & "Integer, HTG_Trans" & Space(10) & "Integer, " &
                "HTG_Measure" & Space(8) & "Integer, Mort_Measure" & Space(7) & "Integer, Max_BA" & Space(13) & "Real, Max_SDI" & Space(12) & "Real, Site_Species" & Space(7) & "Text, Site_Index" & Space(9) &
                "Real, Model_Type" & Space(9) & "Integer, Physio_Region" & Space(6) & "Integer, Forest_Type" & Space(8) & "Integer, State" & Space(14) & "Integer, " &
                "County" & Space(13) & "Integer, Fuel_Model" & Space(9) & "Integer, Fuel_0_25_H" & Space(10) & "Real, Fuel_25_1_H" & Space(10) & "Real, " &
                "Fuel_1_3_H" & Space(11) & "Real, Fuel_3_6_H" & Space(11) & "Real, Fuel_6_12_H" & Space(10) & "Real, Fuel_12_20_H" & Space(9) & "Real, " &
                "Fuel_20_35_H" & Space(9) & "Real, Fuel_35_50_H" & Space(9) & "Real, Fuel_GT_50_H" & Space(9) & "Real, Fuel_0_25_S" & Space(10) & "Real, " &
                "Fuel_25_1_S" & Space(10) & "Real, Fuel_1_3_S" & Space(11) & "Real, Fuel_3_6_S" & Space(11) & "Real, Fuel_6_12_S" & Space(10) & "Real, " &
                "Fuel_12_20_S" & Space(9) & "Real, Fuel_20_35_S" & Space(9) & "Real, Fuel_35_50_S" & Space(9) & "Real, Fuel_GT_50_S" & Space(9) & "Real, " &
                "Fuel_Litter" & Space(10) & "Real, Fuel_Duff" & Space(12) & "Real, Photo_Ref" & Space(12) & "Integer, Photo_code" & Space(11) &
                "Text, MOISTURE" & Space(13) & "Real); "


                'execute the FVS_StandInit table creation
                myCommand.CommandText = SQL
                ' The Space padding only lines up the statement text. SQLite ignores it, accepts
                ' any declared type name and derives the column's affinity from that name. Fields
                ' that no insert below writes stay NULL in every row.
                myCommand.ExecuteNonQuery()
                ' Index names share one namespace in the database file, which is why each table's
                ' index has its own name: SortOrder, SortOrder1, SortOrder2 and SortOrder3. SQLite
                ' matches identifiers without regard to case, so Stand_CN here refers to the
                ' STAND_CN column declared above.
                SQL = "CREATE INDEX SortOrder ON FVS_StandInit (Stand_CN ASC, Stand_ID ASC)"
                myCommand.CommandText = SQL
                ' The index is created right after its table and before any row exists. SQLite
                ' therefore updates it as each row is inserted, instead of building it in one pass
                ' over finished data.
                myCommand.ExecuteNonQuery()

                ' FVS_PlotInit repeats the stand columns and adds STANDPLOT_CN and STANDPLOT_ID.
                ' It declares Region, Forest, District, Compartment, PV_Ref_Code, Physio_Region
                ' and Forest_Type as Text where FVS_StandInit uses Integer, and it has no Location
                ' column. Code that moves values between the two tables must allow for these
                ' differences.
                SQL = "CREATE TABLE " & " FVS_PlotInit (STAND_CN" & Space(10) & "Text, STAND_ID" & Space(11) & "Text, STANDPLOT_CN" & Space(7) &
                "Text, STANDPLOT_ID" & Space(7) & "Text, Variant" & Space(12) & "Text, Inv_Year" & Space(11) &
                "Integer, Groups" & Space(13) & "Text, AddFiles" & Space(11) & "Text, FVSKeyWords" & Space(8) & "Text, Project_Name" & Space(7) &
                "Text, Latitude" & Space(11) & "Real, Longitude" & Space(10) & "Real, Region" & Space(13) & "Text, Forest" & Space(13) &
                "Text, District" & Space(11) & "Text, Compartment" & Space(8) & "Text, " &
                "Ecoregion" & Space(10) & "Text, PV_Code" & Space(12) & "Text, PV_Ref_Code" & Space(8) & "Text, Age" & Space(16) & "Integer, Aspect" & Space(13) &
                "Real, Slope" & Space(14) & "Real, ElevFt" & Space(13) & "Real, Basal_Area_Factor" & Space(2) & "Real, Inv_Plot_Size" & Space(6) &
                "Real, Brk_DBH" & Space(12) & "Real, Num_Plots" & Space(10) & "Integer, NonStk_Plots" & Space(7) & "Integer, Sam_Wt" & Space(13) &
                "Real, Stk_Pcnt" & Space(11) & "Real, DG_Trans" & Space(11) & "Integer, DG_Measure" & Space(9) & "Integer, HTG_Trans" & Space(10) & "Integer, " &
                "HTG_Measure" & Space(8) & "Integer, Mort_Measure" & Space(7) & "Integer, Max_BA" & Space(13) & "Real, Max_SDI" & Space(12) & "Real, Site_Species" & Space(7) & "Text, Site_Index" & Space(9) &
                "Real, Model_Type" & Space(9) & "Integer, Physio_Region" & Space(6) & "Text, Forest_Type" & Space(8) & "Text, State" & Space(14) & "Integer, " &
                "County" & Space(13) & "Integer, Fuel_Model" & Space(9) & "Integer, Fuel_0_25_H" & Space(10) & "Real, Fuel_25_1_H" & Space(10) & "Real, " &
                "Fuel_1_3_H" & Space(11) & "Real, Fuel_3_6_H" & Space(11) & "Real, Fuel_6_12_H" & Space(10) & "Real, Fuel_12_20_H" & Space(9) & "Real, " &
                "Fuel_20_35_H" & Space(9) & "Real, Fuel_35_50_H" & Space(9) & "Real, Fuel_GT_50_H" & Space(9) & "Real, Fuel_0_25_S" & Space(10) & "Real, " &
                "Fuel_25_1_S" & Space(10) & "Real, Fuel_1_3_S" & Space(11) & "Real, Fuel_3_6_S" & Space(11) & "Real, Fuel_6_12_S" & Space(10) & "Real, " &
                "Fuel_12_20_S" & Space(9) & "Real, Fuel_20_35_S" & Space(9) & "Real, Fuel_35_50_S" & Space(9) & "Real, Fuel_GT_50_S" & Space(9) & "Real, " &
                "Fuel_Litter" & Space(10) & "Real, Fuel_Duff" & Space(12) & "Real, Photo_Ref" & Space(12) & "Long, Photo_code" & Space(11) &
                "Text, MOISTURE" & Space(13) & "Real); "

                'execute the FVS_PlotInit table creation
                myCommand.CommandText = SQL
                ' The plot table is created on the same open connection and with the same command
                ' object. CommandText now holds the FVS_PlotInit definition in place of the stand
                ' definition.
                myCommand.ExecuteNonQuery()
                ' The plot index leads with the two stand keys, so a search for all plots of one
                ' stand can use it directly from its first column.
                SQL = "CREATE INDEX SortOrder1 ON FVS_PlotInit (Stand_CN ASC, Stand_ID ASC)"
                myCommand.CommandText = SQL
                myCommand.ExecuteNonQuery()

                'Tree Table
                SQL = "CREATE TABLE " & " FVS_TreeInit (Stand_CN" & Space(10) & "Text, Stand_ID" & Space(11) & "Text, StandPlot_CN" & Space(7) &
                "Text, StandPlot_ID" & Space(7) & "Text, Plot_ID" & Space(12) & "Real, Sample_Date" & Space(8) & "DsteTime, Monitoring_Status" & Space(2) &
                "Text, Default_Monitoring_Status Text, " &
                "Tree_ID" & Space(12) & "Real, Tree_Count" & Space(9) & "Real, History" & Space(12) & "Real, Species" & Space(12) &
                "Text, SciName" & Space(12) & "Text, DBH" & Space(16) & "Real, Diameter_Height" & Space(4) & "Real, DG" & Space(17) & "Real, Ht" & Space(17) & "Real, HtG" & Space(16) & "Real, " &
                "HtTopK" & Space(13) & "Real, CrRatio" & Space(12) & "Real, CrwnCl" & Space(13) & "Text, LiCrBHt" & Space(12) & "Real, Damage1" & Space(12) & "Real, " &
                "Severity1" & Space(10) & "Real, Damage2" & Space(12) & "Real, Severity2" & Space(10) & "Real, Damage3" & Space(12) & "Real, Severity3" & Space(10) &
                "Real, TreeValue" & Space(10) & "Real, Prescription" & Space(7) & "Real, Age" & Space(16) & "Real, Slope" & Space(14) & "Integer, Aspect" & Space(13) &
                "Integer, PV_Code" & Space(12) & "Text, TopoCode" & Space(11) & "Real, SitePrep" & Space(11) & "Real); "

                ' In FVS_TreeInit the key columns are spelled in mixed case, Stand_CN and
                ' StandPlot_CN, where the plot table uses STAND_CN and STANDPLOT_CN. The stored
                ' plot-level keyword query names StandPlot_CN against FVS_PlotInit, and this works
                ' because SQLite matches column names without regard to case.
                myCommand.CommandText = SQL
                ' The declared type names set each tree column's affinity. Real columns such as
                ' Plot_ID, Tree_ID, Tree_Count and DBH hold numbers as floating point. Integer
                ' columns such as Slope and Aspect hold whole values as integers. Text columns
                ' such as Species and CrwnCl keep what they receive as text.
                myCommand.ExecuteNonQuery()
                ' The tree index adds Plot_ID and Tree_ID after the two stand keys. Rows fetched
                ' by stand can therefore also be read back in plot and tree order.
                SQL = "CREATE INDEX SortOrder2 ON FVS_TreeInit (Stand_CN ASC, Stand_ID ASC, Plot_ID ASC, Tree_ID ASC)"
                ' A lookup that gives Stand_CN alone, or Stand_CN with Stand_ID, can use this
                ' index from its leading columns. A lookup that gives only Plot_ID or Tree_ID
                ' cannot start from it, because those columns come third and fourth.
                myCommand.CommandText = SQL
                myCommand.ExecuteNonQuery()

                'Group and AddFiles
                'Create the AddFiles table and FVS_GroupAddFilesAndKeywords structure
                SQL = "CREATE TABLE " & " FVS_GroupAddFilesAndKeywords (Groups" & Space(13) &
                "Text, Addfiles" & Space(11) & "Text, FVSKeywords" & Space(8) & "Text);"
                ' This table holds one keyword record per group. The two inserts at the end fill
                ' only Groups and FVSKeywords, so Addfiles stays NULL in both rows.
                myCommand.CommandText = SQL
                ' The keyword table starts empty. It receives its two rows only at the very end,
                ' after every stand, plot and tree row has been inserted without an exception.
                myCommand.ExecuteNonQuery()
                ' The index orders keyword records by group name. With the two names stored below,
                ' All_Plots sorts ahead of All_Stands, because P comes before S at the first
                ' character where the names differ.
                SQL = "CREATE INDEX SortOrder3 ON FVS_GroupAddFilesAndKeywords (Groups ASC)"
                myCommand.CommandText = SQL
                ' At this point the file holds four empty tables and four indexes. If radFVS is
                ' unchecked and no layout button is checked, no row insert runs at all, and the
                ' finished file contains only these plus the two keyword records.
                myCommand.ExecuteNonQuery()

                ' Stand and plot rows are written only when radFVS is checked, and the Else branch
                ' writes nothing. The tree rows further down are written whenever a layout button
                ' is checked, whatever radFVS says.
                If radFVS.Checked Then
                    'Stands
                    If radFVSOnePlotperStand.Checked Then
                        ' Each stand row becomes one INSERT whose column list holds only the
                        ' fields that are not null in the dataset. A column that is left out stays
                        ' NULL in SQLite, which keeps a missing value apart from a stored zero.
                        For Each s As PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINSummaryDataSet.FVS_StandRow In WorkingDataset.FVS_Stand.Rows
                            ' sqlInsert gathers the column list and SqlInsertValues gathers the
                            ' matching placeholders. Both are declared inside the loop, so each
                            ' row starts from the bare opening text and one row's choice of
                            ' columns never carries into the next.
                            Dim sqlInsert As String = "INSERT INTO [FVS_StandInit] ("
                            Dim SqlInsertValues As String = " VALUES ("
                            ' Stand_CN opens both the column list and the VALUES list with no
                            ' leading comma, and every later column adds its own ", " prefix. Any
                            ' column added to this block must keep that prefix and go after this
                            ' one, so that both lists stay in the same order and have the same
                            ' count.
                            If (Not s.IsStand_CNNull()) Then
                                ' The column is spelled STAND_CN to match the table definition.
                                ' The placeholder @STAND_CN must be spelled exactly like the
                                ' parameter name added just below, because the provider pairs a
                                ' placeholder with its parameter by that text alone.
                                sqlInsert &= "STAND_CN"
                                SqlInsertValues &= "@STAND_CN"
                                ' AddWithValue infers the database type from the .NET type of the
                                ' value, so a string Stand_CN is bound as text. The property is
                                ' read only after the null test above, because reading a typed
                                ' dataset column that holds DBNull throws an exception instead of
                                ' returning Nothing.
                                myCommand.Parameters.AddWithValue("@STAND_CN", s.Stand_CN)
                            End If
                            If (Not s.IsStand_IDNull()) Then
                                sqlInsert &= ", STAND_ID"
                                SqlInsertValues &= ", @STAND_ID"
                                ' Stand_ID is stored at whatever length the row holds. The
                                ' 26-character test runs only in the tree loops, so a long name
                                ' here is written in full and does not raise the closing warning
                                ' on its own.
                                myCommand.Parameters.AddWithValue("@STAND_ID", s.Stand_ID)
                            End If
                            If (Not s.Is_VariantNull()) Then
                                sqlInsert &= ", Variant"
                                SqlInsertValues &= ", @Variant"
                                ' The dataset property is _Variant, while the column and the
                                ' placeholder are Variant. Only the property name carries the
                                ' underscore, and the value passes through unchanged.
                                myCommand.Parameters.AddWithValue("@Variant", s._Variant)
                            End If
                            If (Not s.IsGroupsNull()) Then
                                sqlInsert &= ", Groups"
                                SqlInsertValues &= ", @Groups"
                                ' Groups is copied as plain text. The keyword records stored at
                                ' the end are keyed by the group names All_Plots and All_Stands.
                                ' Whether a stand's Groups text names either of them depends
                                ' entirely on the data in the row.
                                myCommand.Parameters.AddWithValue("@Groups", s.Groups)
                            End If
                            If (Not s.IsInv_YearNull()) Then
                                sqlInsert &= ", Inv_Year"
                                SqlInsertValues &= ", @Inv_Year"
                                ' Inv_Year is declared Integer in both the stand and the plot
                                ' tables. A value bound as the text '7' is converted and stored as
                                ' the integer 7. Text that does not read as a number is kept as
                                ' text, because SQLite columns accept a value of any type.
                                myCommand.Parameters.AddWithValue("@Inv_Year", s.Inv_Year)
                            End If
                            If (Not s.Is_RegionNull()) Then
                                sqlInsert &= ", Region"
                                SqlInsertValues &= ", @Region"
                                ' Region is Integer in FVS_StandInit but Text in FVS_PlotInit, so
                                ' the same value is stored two ways. A Region of 3 stays the
                                ' integer 3 here, while the same 3 written by a plot row becomes
                                ' the text '3' in the plot table.
                                myCommand.Parameters.AddWithValue("@Region", s._Region)
                            End If
                            If (Not s.IsForestNull()) Then
                                sqlInsert &= ", Forest"
                                SqlInsertValues &= ", @Forest"
                                ' Forest, District and Compartment split the same way as Region:
                                ' they are Integer in this table and Text in FVS_PlotInit. Each is
                                ' written only when the row has it, and no default takes its place
                                ' when it is missing.
                                myCommand.Parameters.AddWithValue("@Forest", s.Forest)
                            End If
                            If (Not s.IsDistrictNull()) Then
                                sqlInsert &= ", District"
                                SqlInsertValues &= ", @District"
                                myCommand.Parameters.AddWithValue("@District", s.District)
                            End If
                            If (Not s.IsCompartmentNull()) Then
                                sqlInsert &= ", Compartment"
                                SqlInsertValues &= ", @Compartment"
                                myCommand.Parameters.AddWithValue("@Compartment", s.Compartment)
                            End If
                            If (Not s.IsPV_CodeNull()) Then
                                sqlInsert &= ", PV_Code"
                                SqlInsertValues &= ", @PV_Code"
                                ' PV_Code is Text in every table that declares it, so a code such
                                ' as '012' keeps its leading zero. An Integer column would have
                                ' stored the same text as 12.
                                myCommand.Parameters.AddWithValue("@PV_Code", s.PV_Code)
                            End If
                            If (Not s.IsAspectNull()) Then
                                sqlInsert &= ", Aspect"
                                SqlInsertValues &= ", @Aspect"
                                ' Aspect is Real in this table but Integer in FVS_TreeInit. A
                                ' value of 45.0 stays 45.0 here, while the tree table stores it as
                                ' the integer 45. A value of 45.5 stays 45.5 in both tables,
                                ' because it cannot become an integer without loss.
                                myCommand.Parameters.AddWithValue("@Aspect", s.Aspect)
                            End If
                            If (Not s.IsSlopeNull()) Then
                                sqlInsert &= ", Slope"
                                SqlInsertValues &= ", @Slope"
                                ' Slope follows the same split as Aspect. It is Real in the stand
                                ' and plot tables and Integer in the tree table, where whole
                                ' floating values are converted the same way.
                                myCommand.Parameters.AddWithValue("@Slope", s.Slope)
                            End If
                            If (Not s.IsElevFtNull()) Then
                                sqlInsert &= ", ElevFt"
                                SqlInsertValues &= ", @ElevFt"
                                ' ElevFt, Basal_Area_Factor, Inv_Plot_Size and Brk_DBH are all
                                ' Real columns. A whole number bound to any of them is stored as
                                ' floating point, so an elevation of 1200 is kept as 1200.0.
                                myCommand.Parameters.AddWithValue("@ElevFt", s.ElevFt)
                            End If
                            If (Not s.IsBasal_Area_FactorNull()) Then
                                sqlInsert &= ", Basal_Area_Factor"
                                SqlInsertValues &= ", @Basal_Area_Factor"
                                ' Basal_Area_Factor and Inv_Plot_Size are tested separately, so a
                                ' stand row may carry both, one or neither. Nothing here derives
                                ' one of them from the other.
                                myCommand.Parameters.AddWithValue("@Basal_Area_Factor", s.Basal_Area_Factor)
                            End If
                            If (Not s.IsInv_Plot_SizeNull()) Then
                                sqlInsert &= ", Inv_Plot_Size"
                                SqlInsertValues &= ", @Inv_Plot_Size"
                                myCommand.Parameters.AddWithValue("@Inv_Plot_Size", s.Inv_Plot_Size)
                            End If
                            If (Not s.IsBrk_DBHNull()) Then
                                sqlInsert &= ", Brk_DBH"
                                SqlInsertValues &= ", @Brk_DBH"
                                myCommand.Parameters.AddWithValue("@Brk_DBH", s.Brk_DBH)
                            End If
                            If (Not s.IsNum_PlotsNull()) Then
                                sqlInsert &= ", Num_Plots"
                                SqlInsertValues &= ", @Num_Plots"
                                ' Num_Plots is Integer. A floating value with no fraction, such as
                                ' 4.0, is stored as the integer 4, while a value such as 4.5 is
                                ' kept as a real number.
                                myCommand.Parameters.AddWithValue("@Num_Plots", s.Num_Plots)
                            End If
                            If (Not s.IsDG_MeasureNull()) Then
                                sqlInsert &= ", DG_Measure"
                                SqlInsertValues &= ", @DG_Measure"
                                ' Of the growth and mortality setup columns the schema declares,
                                ' only DG_Measure has a block here. DG_Trans, HTG_Trans,
                                ' HTG_Measure and Mort_Measure stay NULL in every stand row this
                                ' loop writes.
                                myCommand.Parameters.AddWithValue("@DG_Measure", s.DG_Measure)
                            End If
                            If (Not s.IsFuel_ModelNull()) Then
                                sqlInsert &= ", Fuel_Model"
                                SqlInsertValues &= ", @Fuel_Model"
                                ' Fuel_Model is Integer, unlike the fuel loadings after it, which
                                ' are all Real. A fuel model given as 8.0 is therefore stored as
                                ' 8.
                                myCommand.Parameters.AddWithValue("@Fuel_Model", s.Fuel_Model)
                            End If
                            If (Not s.IsFuel_0_25_HNull()) Then
                                sqlInsert &= ", Fuel_0_25_H"
                                SqlInsertValues &= ", @Fuel_0_25_H"
                                ' The hard-fuel loadings run in schema order from Fuel_0_25_H up
                                ' to Fuel_GT_50_H, nine columns in all. Each is tested on its own,
                                ' so a stand can carry some size classes and leave the rest NULL.
                                myCommand.Parameters.AddWithValue("@Fuel_0_25_H", s.Fuel_0_25_H)
                            End If
                            If (Not s.IsFuel_25_1_HNull()) Then
                                sqlInsert &= ", Fuel_25_1_H"
                                SqlInsertValues &= ", @Fuel_25_1_H"
                                myCommand.Parameters.AddWithValue("@Fuel_25_1_H", s.Fuel_25_1_H)
                            End If
                            If (Not s.IsFuel_1_3_HNull()) Then
                                sqlInsert &= ", Fuel_1_3_H"
                                SqlInsertValues &= ", @Fuel_1_3_H"
                                myCommand.Parameters.AddWithValue("@Fuel_1_3_H", s.Fuel_1_3_H)
                            End If
                            If (Not s.IsFuel_3_6_HNull()) Then
                                sqlInsert &= ", Fuel_3_6_H"
                                SqlInsertValues &= ", @Fuel_3_6_H"
                                myCommand.Parameters.AddWithValue("@Fuel_3_6_H", s.Fuel_3_6_H)
                            End If
                            If (Not s.IsFuel_6_12_HNull()) Then
                                sqlInsert &= ", Fuel_6_12_H"
                                SqlInsertValues &= ", @Fuel_6_12_H"
                                myCommand.Parameters.AddWithValue("@Fuel_6_12_H", s.Fuel_6_12_H)
                            End If
                            If (Not s.IsFuel_12_20_HNull()) Then
                                sqlInsert &= ", Fuel_12_20_H"
                                SqlInsertValues &= ", @Fuel_12_20_H"
                                myCommand.Parameters.AddWithValue("@Fuel_12_20_H", s.Fuel_12_20_H)
                            End If
                            If (Not s.IsFuel_20_35_HNull()) Then
                                sqlInsert &= ", Fuel_20_35_H"
                                SqlInsertValues &= ", @Fuel_20_35_H"
                                myCommand.Parameters.AddWithValue("@Fuel_20_35_H", s.Fuel_20_35_H)
                            End If
                            If (Not s.IsFuel_35_50_HNull()) Then
                                sqlInsert &= ", Fuel_35_50_H"
                                SqlInsertValues &= ", @Fuel_35_50_H"
                                myCommand.Parameters.AddWithValue("@Fuel_35_50_H", s.Fuel_35_50_H)
                            End If
                            If (Not s.IsFuel_gt_50_HNull()) Then
                                sqlInsert &= ", Fuel_GT_50_H"
                                SqlInsertValues &= ", @Fuel_GT_50_H"
                                ' The row property is Fuel_gt_50_H in lower case, while the column
                                ' and the placeholder are Fuel_GT_50_H. SQLite ignores case in the
                                ' column name, and the placeholder text matches the parameter name
                                ' exactly, so the value binds.
                                myCommand.Parameters.AddWithValue("@Fuel_GT_50_H", s.Fuel_gt_50_H)
                            End If
                            If (Not s.IsFuel_3_6_SNull()) Then
                                sqlInsert &= ", Fuel_3_6_S"
                                SqlInsertValues &= ", @Fuel_3_6_S"
                                myCommand.Parameters.AddWithValue("@Fuel_3_6_S", s.Fuel_3_6_S)
                            End If
                            If (Not s.IsFuel_6_12_SNull()) Then
                                sqlInsert &= ", Fuel_6_12_S"
                                SqlInsertValues &= ", @Fuel_6_12_S"
                                myCommand.Parameters.AddWithValue("@Fuel_6_12_S", s.Fuel_6_12_S)
                            End If
                            If (Not s.IsFuel_12_20_SNull()) Then
                                sqlInsert &= ", Fuel_12_20_S"
                                SqlInsertValues &= ", @Fuel_12_20_S"
                                myCommand.Parameters.AddWithValue("@Fuel_12_20_S", s.Fuel_12_20_S)
                            End If
                            If (Not s.IsFuel_20_35_SNull()) Then
                                sqlInsert &= ", Fuel_20_35_S"
                                SqlInsertValues &= ", @Fuel_20_35_S"
                                myCommand.Parameters.AddWithValue("@Fuel_20_35_S", s.Fuel_20_35_S)
                            End If
                            If (Not s.IsFuel_35_50_SNull()) Then
                                sqlInsert &= ", Fuel_35_50_S"
                                SqlInsertValues &= ", @Fuel_35_50_S"
                                myCommand.Parameters.AddWithValue("@Fuel_35_50_S", s.Fuel_35_50_S)
                            End If
                            If (Not s.IsFuel_gt_50_SNull()) Then
                                sqlInsert &= ", Fuel_GT_50_S"
                                SqlInsertValues &= ", @Fuel_GT_50_S"
                                myCommand.Parameters.AddWithValue("@Fuel_GT_50_S", s.Fuel_gt_50_S)
                            End If
                            If (Not s.IsFuel_LitterNull()) Then
                                sqlInsert &= ", Fuel_Litter"
                                SqlInsertValues &= ", @Fuel_Litter"
                                ' Litter and duff are tested separately, like every other loading.
                                ' A stand may therefore record duff with litter left NULL, or the
                                ' reverse.
                                myCommand.Parameters.AddWithValue("@Fuel_Litter", s.Fuel_Litter)
                            End If
                            If (Not s.IsFuel_DuffNull()) Then
                                sqlInsert &= ", Fuel_Duff"
                                SqlInsertValues &= ", @Fuel_Duff"
                                myCommand.Parameters.AddWithValue("@Fuel_Duff", s.Fuel_Duff)
                            End If
                            If (Not s.IsSite_IndexNull()) Then
                                sqlInsert &= ", Site_Index"
                                SqlInsertValues &= ", @Site_Index"
                                ' Site_Index is Real and Site_Species is Text, so a site index of
                                ' 65 is stored as 65.0 and a species code is stored as text.
                                myCommand.Parameters.AddWithValue("@Site_Index", s.Site_Index)
                            End If
                            If (Not s.IsSite_SpeciesNull()) Then
                                sqlInsert &= ", Site_Species"
                                SqlInsertValues &= ", @Site_Species"
                                myCommand.Parameters.AddWithValue("@Site_Species", s.Site_Species)
                            End If
                            'finish the sql string and run insert
                            sqlInsert &= ")"
                            ' The column half closes with a parenthesis, and the values half with
                            ' a parenthesis and a semicolon. When every tested field is set, each
                            ' half names 38 items. The two counts always match, because each block
                            ' adds to both halves together.
                            SqlInsertValues &= ");"
                            ' The two halves are joined only here. A row with only Stand_CN,
                            ' Stand_ID and Slope set gives INSERT INTO [FVS_StandInit] (STAND_CN,
                            ' STAND_ID, Slope) VALUES (@STAND_CN, @STAND_ID, @Slope); and every
                            ' column left out is stored as NULL, not zero.
                            myCommand.CommandText = sqlInsert & SqlInsertValues
                            ' No transaction is opened in this method, so SQLite commits each
                            ' INSERT on its own as ExecuteNonQuery returns. If one row fails, the
                            ' rows before it are already committed in the file.
                            myCommand.ExecuteNonQuery()
                            ' The same command object is reused for every row and every table.
                            ' Clearing here drops this row's parameters. Without it, the next row
                            ' would add a second @STAND_CN and the rest beside the old ones, and a
                            ' value from one row could bind into another.
                            myCommand.Parameters.Clear()
                        Next
                    End If

                    'Plots
                    If radFVSOnePlotperStand.Checked Then
                        ' Each plot row is written to FVS_PlotInit, with its own StandPlot keys
                        ' following the stand keys. It uses the same null-skipping pattern and the
                        ' same comma rule as the stand rows.
                        For Each p As PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINSummaryDataSet.FVS_PlotRow In WorkingDataset.FVS_Plot.Rows
                            ' The plot loop starts only after the stand loop has finished, so
                            ' every stand row for this layout is in FVS_StandInit before the first
                            ' plot row arrives. Neither table declares a reference to the other,
                            ' so the database does not check this order.
                            Dim sqlInsert As String = "INSERT INTO [FVS_PlotInit] ("
                            Dim SqlInsertValues As String = " VALUES ("
                            'the first part is to fill in the fields as they have information.
                            If (Not p.IsStand_CNNull()) Then
                                sqlInsert &= "STAND_CN"
                                SqlInsertValues &= "@STAND_CN"
                                ' Parameter names repeat those used for stand rows. That works
                                ' only because the parameters were cleared after every stand
                                ' insert.
                                myCommand.Parameters.AddWithValue("@STAND_CN", p.Stand_CN)
                            End If
                            If (Not p.IsStand_IDNull()) Then
                                sqlInsert &= ", STAND_ID"
                                SqlInsertValues &= ", @STAND_ID"
                                ' The plot row carries its own copy of the stand keys. They are
                                ' read from the plot row itself and not looked up from the stand
                                ' rows already written, so a plot's STAND_ID is stored exactly as
                                ' the plot row holds it.
                                myCommand.Parameters.AddWithValue("@STAND_ID", p.Stand_ID)
                            End If
                            If (Not p.IsStandPlot_CNNull()) Then
                                sqlInsert &= ", STANDPLOT_CN"
                                SqlInsertValues &= ", @STANDPLOT_CN"
                                ' STANDPLOT_CN is the key the All_Plots keyword query matches
                                ' against its token. If a plot row's StandPlot_CN is null, this
                                ' column stays NULL. An equality test against NULL is never true,
                                ' so that query can never select the row.
                                myCommand.Parameters.AddWithValue("@STANDPLOT_CN", p.StandPlot_CN)
                            End If
                            If (Not p.IsStandPlot_IDNull()) Then
                                sqlInsert &= ", STANDPLOT_ID"
                                SqlInsertValues &= ", @STANDPLOT_ID"
                                ' STANDPLOT_ID is Text and is copied as the row holds it. Nothing
                                ' here checks it against STAND_ID or requires it to be unique.
                                myCommand.Parameters.AddWithValue("@STANDPLOT_ID", p.StandPlot_ID)
                            End If
                            If (Not p.Is_VariantNull()) Then
                                sqlInsert &= ", Variant"
                                SqlInsertValues &= ", @Variant"
                                ' Variant comes from the plot row's own _Variant property, so the
                                ' plot table records the variant the plot row holds, even where it
                                ' differs from that of its stand row.
                                myCommand.Parameters.AddWithValue("@Variant", p._Variant)
                            End If
                            If (Not p.IsGroupsNull()) Then
                                sqlInsert &= ", Groups"
                                SqlInsertValues &= ", @Groups"
                                myCommand.Parameters.AddWithValue("@Groups", p.Groups)
                            End If
                            If (Not p.IsInv_YearNull()) Then
                                sqlInsert &= ", Inv_Year"
                                SqlInsertValues &= ", @Inv_Year"
                                ' Inv_Year is Integer in the plot table, as it is in the stand
                                ' table, so it is one of the columns stored the same way in both.
                                myCommand.Parameters.AddWithValue("@Inv_Year", p.Inv_Year)
                            End If
                            If (Not p.Is_RegionNull()) Then
                                sqlInsert &= ", Region"
                                SqlInsertValues &= ", @Region"
                                ' Here Region goes into a Text column. A numeric Region of 3 from
                                ' the dataset is stored as the text '3', and text such as 'R3' is
                                ' stored unchanged.
                                myCommand.Parameters.AddWithValue("@Region", p._Region)
                            End If
                            If (Not p.IsForestNull()) Then
                                sqlInsert &= ", Forest"
                                SqlInsertValues &= ", @Forest"
                                myCommand.Parameters.AddWithValue("@Forest", p.Forest)
                            End If
                            If (Not p.IsDistrictNull()) Then
                                sqlInsert &= ", District"
                                SqlInsertValues &= ", @District"
                                myCommand.Parameters.AddWithValue("@District", p.District)
                            End If
                            If (Not p.IsCompartmentNull()) Then
                                sqlInsert &= ", Compartment"
                                SqlInsertValues &= ", @Compartment"
                                ' Compartment is Text in this table, so text such as '007' keeps
                                ' its leading zeros here. The same text sent to the Integer
                                ' Compartment of FVS_StandInit is stored there as 7.
                                myCommand.Parameters.AddWithValue("@Compartment", p.Compartment)
                            End If
                            If (Not p.IsPV_CodeNull()) Then
                                sqlInsert &= ", PV_Code"
                                SqlInsertValues &= ", @PV_Code"
                                myCommand.Parameters.AddWithValue("@PV_Code", p.PV_Code)
                            End If
                            If (Not p.IsAspectNull()) Then
                                sqlInsert &= ", Aspect"
                                SqlInsertValues &= ", @Aspect"
                                ' Aspect and Slope are Real in the plot table, as in the stand
                                ' table. Whole values are stored as floating point here and are
                                ' not converted to integers the way they are in the tree table.
                                myCommand.Parameters.AddWithValue("@Aspect", p.Aspect)
                            End If
                            If (Not p.IsSlopeNull()) Then
                                sqlInsert &= ", Slope"
                                SqlInsertValues &= ", @Slope"
                                myCommand.Parameters.AddWithValue("@Slope", p.Slope)
                            End If
                            If (Not p.IsElevFtNull()) Then
                                sqlInsert &= ", ElevFt"
                                SqlInsertValues &= ", @ElevFt"
                                myCommand.Parameters.AddWithValue("@ElevFt", p.ElevFt)
                            End If
                            If (Not p.IsBasal_Area_FactorNull()) Then
                                sqlInsert &= ", Basal_Area_Factor"
                                SqlInsertValues &= ", @Basal_Area_Factor"
                                myCommand.Parameters.AddWithValue("@Basal_Area_Factor", p.Basal_Area_Factor)
                            End If
                            If (Not p.IsInv_Plot_SizeNull()) Then
                                sqlInsert &= ", Inv_Plot_Size"
                                SqlInsertValues &= ", @Inv_Plot_Size"
                                myCommand.Parameters.AddWithValue("@Inv_Plot_Size", p.Inv_Plot_Size)
                            End If
                            If (Not p.IsBrk_DBHNull()) Then
                                sqlInsert &= ", Brk_DBH"
                                SqlInsertValues &= ", @Brk_DBH"
                                myCommand.Parameters.AddWithValue("@Brk_DBH", p.Brk_DBH)
                            End If
                            If (Not p.IsNum_PlotsNull()) Then
                                sqlInsert &= ", Num_Plots"
                                SqlInsertValues &= ", @Num_Plots"
                                myCommand.Parameters.AddWithValue("@Num_Plots", p.Num_Plots)
                            End If
                            If (Not p.IsDG_MeasureNull()) Then
                                sqlInsert &= ", DG_Measure"
                                SqlInsertValues &= ", @DG_Measure"
                                ' DG_Measure is also the only growth setup column written for plot
                                ' rows. The other measure and transform columns of the plot table
                                ' stay NULL.
                                myCommand.Parameters.AddWithValue("@DG_Measure", p.DG_Measure)
                            End If
                            If (Not p.IsFuel_ModelNull()) Then
                                sqlInsert &= ", Fuel_Model"
                                SqlInsertValues &= ", @Fuel_Model"
                                myCommand.Parameters.AddWithValue("@Fuel_Model", p.Fuel_Model)
                            End If
                            If (Not p.IsFuel_0_25_HNull()) Then
                                sqlInsert &= ", Fuel_0_25_H"
                                SqlInsertValues &= ", @Fuel_0_25_H"
                                myCommand.Parameters.AddWithValue("@Fuel_0_25_H", p.Fuel_0_25_H)
                            End If
                            If (Not p.IsFuel_25_1_HNull()) Then
                                sqlInsert &= ", Fuel_25_1_H"
                                SqlInsertValues &= ", @Fuel_25_1_H"
                                myCommand.Parameters.AddWithValue("@Fuel_25_1_H", p.Fuel_25_1_H)
                            End If
                            If (Not p.IsFuel_1_3_HNull()) Then
                                sqlInsert &= ", Fuel_1_3_H"
                                SqlInsertValues &= ", @Fuel_1_3_H"
                                myCommand.Parameters.AddWithValue("@Fuel_1_3_H", p.Fuel_1_3_H)
                            End If
                            If (Not p.IsFuel_3_6_HNull()) Then
                                sqlInsert &= ", Fuel_3_6_H"
                                SqlInsertValues &= ", @Fuel_3_6_H"
                                myCommand.Parameters.AddWithValue("@Fuel_3_6_H", p.Fuel_3_6_H)
                            End If
                            If (Not p.IsFuel_6_12_HNull()) Then
                                sqlInsert &= ", Fuel_6_12_H"
                                SqlInsertValues &= ", @Fuel_6_12_H"
                                myCommand.Parameters.AddWithValue("@Fuel_6_12_H", p.Fuel_6_12_H)
                            End If
                            If (Not p.IsFuel_12_20_HNull()) Then
                                sqlInsert &= ", Fuel_12_20_H"
                                SqlInsertValues &= ", @Fuel_12_20_H"
                                myCommand.Parameters.AddWithValue("@Fuel_12_20_H", p.Fuel_12_20_H)
                            End If
                            If (Not p.IsFuel_20_35_HNull()) Then
                                sqlInsert &= ", Fuel_20_35_H"
                                SqlInsertValues &= ", @Fuel_20_35_H"
                                myCommand.Parameters.AddWithValue("@Fuel_20_35_H", p.Fuel_20_35_H)
                            End If
                            If (Not p.IsFuel_35_50_HNull()) Then
                                sqlInsert &= ", Fuel_35_50_H"
                                SqlInsertValues &= ", @Fuel_35_50_H"
                                myCommand.Parameters.AddWithValue("@Fuel_35_50_H", p.Fuel_35_50_H)
                            End If
                            If (Not p.IsFuel_gt_50_HNull()) Then
                                sqlInsert &= ", Fuel_GT_50_H"
                                SqlInsertValues &= ", @Fuel_GT_50_H"
                                myCommand.Parameters.AddWithValue("@Fuel_GT_50_H", p.Fuel_gt_50_H)
                            End If
                            If (Not p.IsFuel_3_6_SNull()) Then
                                sqlInsert &= ", Fuel_3_6_S"
                                SqlInsertValues &= ", @Fuel_3_6_S"
                                myCommand.Parameters.AddWithValue("@Fuel_3_6_S", p.Fuel_3_6_S)
                            End If
                            If (Not p.IsFuel_6_12_SNull()) Then
                                sqlInsert &= ", Fuel_6_12_S"
                                SqlInsertValues &= ", @Fuel_6_12_S"
                                myCommand.Parameters.AddWithValue("@Fuel_6_12_S", p.Fuel_6_12_S)
                            End If
                            If (Not p.IsFuel_12_20_SNull()) Then
                                sqlInsert &= ", Fuel_12_20_S"
                                SqlInsertValues &= ", @Fuel_12_20_S"
                                myCommand.Parameters.AddWithValue("@Fuel_12_20_S", p.Fuel_12_20_S)
                            End If
                            If (Not p.IsFuel_20_35_SNull()) Then
                                sqlInsert &= ", Fuel_20_35_S"
                                SqlInsertValues &= ", @Fuel_20_35_S"
                                myCommand.Parameters.AddWithValue("@Fuel_20_35_S", p.Fuel_20_35_S)
                            End If
                            If (Not p.IsFuel_35_50_SNull()) Then
                                sqlInsert &= ", Fuel_35_50_S"
                                SqlInsertValues &= ", @Fuel_35_50_S"
                                myCommand.Parameters.AddWithValue("@Fuel_35_50_S", p.Fuel_35_50_S)
                            End If
                            If (Not p.IsFuel_gt_50_SNull()) Then
                                sqlInsert &= ", Fuel_GT_50_S"
                                SqlInsertValues &= ", @Fuel_GT_50_S"
                                myCommand.Parameters.AddWithValue("@Fuel_GT_50_S", p.Fuel_gt_50_S)
                            End If
                            If (Not p.IsFuel_LitterNull()) Then
                                sqlInsert &= ", Fuel_Litter"
                                SqlInsertValues &= ", @Fuel_Litter"
                                myCommand.Parameters.AddWithValue("@Fuel_Litter", p.Fuel_Litter)
                            End If
                            If (Not p.IsFuel_DuffNull()) Then
                                sqlInsert &= ", Fuel_Duff"
                                SqlInsertValues &= ", @Fuel_Duff"
                                myCommand.Parameters.AddWithValue("@Fuel_Duff", p.Fuel_Duff)
                            End If
                            If (Not p.IsSite_IndexNull()) Then
                                sqlInsert &= ", Site_Index"
                                SqlInsertValues &= ", @Site_Index"
                                ' Site_Index and Site_Species are the last two plot fields, and
                                ' only this per-plot loop writes them. When every tested field is
                                ' set, a plot insert names 40 columns, two more than a stand
                                ' insert because of STANDPLOT_CN and STANDPLOT_ID.
                                myCommand.Parameters.AddWithValue("@Site_Index", p.Site_Index)
                            End If
                            If (Not p.IsSite_SpeciesNull()) Then
                                sqlInsert &= ", Site_Species"
                                SqlInsertValues &= ", @Site_Species"
                                myCommand.Parameters.AddWithValue("@Site_Species", p.Site_Species)
                            End If
                            'finish the sql string and run insert
                            sqlInsert &= ")"
                            SqlInsertValues &= ");"
                            myCommand.CommandText = sqlInsert & SqlInsertValues
                            ' A plot row with only Stand_CN and StandPlot_CN set gives INSERT INTO
                            ' [FVS_PlotInit] (STAND_CN, STANDPLOT_CN) VALUES (@STAND_CN,
                            ' @STANDPLOT_CN); The skipped STAND_ID leaves no gap in either list,
                            ' because each later item brings its own comma.
                            myCommand.ExecuteNonQuery()
                            ' Clearing after each plot row also means the command holds no
                            ' parameters when the strata loops or the tree loops begin.
                            myCommand.Parameters.Clear()
                        Next
                    End If

                    'Strata Stands
                    If radFVSStrata.Checked Or radFVSOneStand.Checked Then
                        ' Strata stand rows go into the same FVS_StandInit table as the per-plot
                        ' stand rows. This block writes the same fields except Site_Index and
                        ' Site_Species, which stay NULL for these rows.
                        For Each s As PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINSummaryDataSet.FVS_Stand_StrataRow In WorkingDataset.FVS_Stand_Strata.Rows
                            ' These rows go into the same table as the per-plot stand rows.
                            ' FVS_StandInit has no unique constraint, so if both layouts' loops
                            ' run, a Stand_CN that appears in both sets is stored twice.
                            Dim sqlInsert As String = "INSERT INTO [FVS_StandInit] ("
                            Dim SqlInsertValues As String = " VALUES ("
                            If (Not s.IsStand_CNNull()) Then
                                sqlInsert &= "STAND_CN"
                                SqlInsertValues &= "@STAND_CN"
                                myCommand.Parameters.AddWithValue("@STAND_CN", s.Stand_CN)
                            End If
                            If (Not s.IsStand_IDNull()) Then
                                sqlInsert &= ", STAND_ID"
                                SqlInsertValues &= ", @STAND_ID"
                                myCommand.Parameters.AddWithValue("@STAND_ID", s.Stand_ID)
                            End If
                            If (Not s.Is_VariantNull()) Then
                                sqlInsert &= ", Variant"
                                SqlInsertValues &= ", @Variant"
                                myCommand.Parameters.AddWithValue("@Variant", s._Variant)
                            End If
                            If (Not s.IsGroupsNull()) Then
                                sqlInsert &= ", Groups"
                                SqlInsertValues &= ", @Groups"
                                myCommand.Parameters.AddWithValue("@Groups", s.Groups)
                            End If
                            If (Not s.IsInv_YearNull()) Then
                                sqlInsert &= ", Inv_Year"
                                SqlInsertValues &= ", @Inv_Year"
                                myCommand.Parameters.AddWithValue("@Inv_Year", s.Inv_Year)
                            End If
                            If (Not s.Is_RegionNull()) Then
                                sqlInsert &= ", Region"
                                SqlInsertValues &= ", @Region"
                                myCommand.Parameters.AddWithValue("@Region", s._Region)
                            End If
                            If (Not s.IsForestNull()) Then
                                sqlInsert &= ", Forest"
                                SqlInsertValues &= ", @Forest"
                                myCommand.Parameters.AddWithValue("@Forest", s.Forest)
                            End If
                            If (Not s.IsDistrictNull()) Then
                                sqlInsert &= ", District"
                                SqlInsertValues &= ", @District"
                                myCommand.Parameters.AddWithValue("@District", s.District)
                            End If
                            If (Not s.IsCompartmentNull()) Then
                                sqlInsert &= ", Compartment"
                                SqlInsertValues &= ", @Compartment"
                                myCommand.Parameters.AddWithValue("@Compartment", s.Compartment)
                            End If
                            If (Not s.IsPV_CodeNull()) Then
                                sqlInsert &= ", PV_Code"
                                SqlInsertValues &= ", @PV_Code"
                                myCommand.Parameters.AddWithValue("@PV_Code", s.PV_Code)
                            End If
                            If (Not s.IsAspectNull()) Then
                                sqlInsert &= ", Aspect"
                                SqlInsertValues &= ", @Aspect"
                                myCommand.Parameters.AddWithValue("@Aspect", s.Aspect)
                            End If
                            If (Not s.IsSlopeNull()) Then
                                sqlInsert &= ", Slope"
                                SqlInsertValues &= ", @Slope"
                                myCommand.Parameters.AddWithValue("@Slope", s.Slope)
                            End If
                            If (Not s.IsElevFtNull()) Then
                                sqlInsert &= ", ElevFt"
                                SqlInsertValues &= ", @ElevFt"
                                myCommand.Parameters.AddWithValue("@ElevFt", s.ElevFt)
                            End If
                            If (Not s.IsBasal_Area_FactorNull()) Then
                                sqlInsert &= ", Basal_Area_Factor"
                                SqlInsertValues &= ", @Basal_Area_Factor"
                                myCommand.Parameters.AddWithValue("@Basal_Area_Factor", s.Basal_Area_Factor)
                            End If
                            If (Not s.IsInv_Plot_SizeNull()) Then
                                sqlInsert &= ", Inv_Plot_Size"
                                SqlInsertValues &= ", @Inv_Plot_Size"
                                myCommand.Parameters.AddWithValue("@Inv_Plot_Size", s.Inv_Plot_Size)
                            End If
                            If (Not s.IsBrk_DBHNull()) Then
                                sqlInsert &= ", Brk_DBH"
                                SqlInsertValues &= ", @Brk_DBH"
                                myCommand.Parameters.AddWithValue("@Brk_DBH", s.Brk_DBH)
                            End If
                            If (Not s.IsNum_PlotsNull()) Then
                                sqlInsert &= ", Num_Plots"
                                SqlInsertValues &= ", @Num_Plots"
                                myCommand.Parameters.AddWithValue("@Num_Plots", s.Num_Plots)
                            End If
                            If (Not s.IsDG_MeasureNull()) Then
                                sqlInsert &= ", DG_Measure"
                                SqlInsertValues &= ", @DG_Measure"
                                ' DG_Measure is written for strata stands just as for per-plot
                                ' stands, and it is the only growth setup column these rows fill.
                                myCommand.Parameters.AddWithValue("@DG_Measure", s.DG_Measure)
                            End If
                            If (Not s.IsFuel_ModelNull()) Then
                                sqlInsert &= ", Fuel_Model"
                                SqlInsertValues &= ", @Fuel_Model"
                                myCommand.Parameters.AddWithValue("@Fuel_Model", s.Fuel_Model)
                            End If
                            If (Not s.IsFuel_0_25_HNull()) Then
                                sqlInsert &= ", Fuel_0_25_H"
                                SqlInsertValues &= ", @Fuel_0_25_H"
                                myCommand.Parameters.AddWithValue("@Fuel_0_25_H", s.Fuel_0_25_H)
                            End If
                            If (Not s.IsFuel_25_1_HNull()) Then
                                sqlInsert &= ", Fuel_25_1_H"
                                SqlInsertValues &= ", @Fuel_25_1_H"
                                myCommand.Parameters.AddWithValue("@Fuel_25_1_H", s.Fuel_25_1_H)
                            End If
                            If (Not s.IsFuel_1_3_HNull()) Then
                                sqlInsert &= ", Fuel_1_3_H"
                                SqlInsertValues &= ", @Fuel_1_3_H"
                                myCommand.Parameters.AddWithValue("@Fuel_1_3_H", s.Fuel_1_3_H)
                            End If
                            If (Not s.IsFuel_3_6_HNull()) Then
                                sqlInsert &= ", Fuel_3_6_H"
                                SqlInsertValues &= ", @Fuel_3_6_H"
                                myCommand.Parameters.AddWithValue("@Fuel_3_6_H", s.Fuel_3_6_H)
                            End If
                            If (Not s.IsFuel_6_12_HNull()) Then
                                sqlInsert &= ", Fuel_6_12_H"
                                SqlInsertValues &= ", @Fuel_6_12_H"
                                myCommand.Parameters.AddWithValue("@Fuel_6_12_H", s.Fuel_6_12_H)
                            End If
                            If (Not s.IsFuel_12_20_HNull()) Then
                                sqlInsert &= ", Fuel_12_20_H"
                                SqlInsertValues &= ", @Fuel_12_20_H"
                                myCommand.Parameters.AddWithValue("@Fuel_12_20_H", s.Fuel_12_20_H)
                            End If
                            If (Not s.IsFuel_20_35_HNull()) Then
                                sqlInsert &= ", Fuel_20_35_H"
                                SqlInsertValues &= ", @Fuel_20_35_H"
                                myCommand.Parameters.AddWithValue("@Fuel_20_35_H", s.Fuel_20_35_H)
                            End If
                            If (Not s.IsFuel_35_50_HNull()) Then
                                sqlInsert &= ", Fuel_35_50_H"
                                SqlInsertValues &= ", @Fuel_35_50_H"
                                myCommand.Parameters.AddWithValue("@Fuel_35_50_H", s.Fuel_35_50_H)
                            End If
                            If (Not s.IsFuel_gt_50_HNull()) Then
                                sqlInsert &= ", Fuel_GT_50_H"
                                SqlInsertValues &= ", @Fuel_GT_50_H"
                                myCommand.Parameters.AddWithValue("@Fuel_GT_50_H", s.Fuel_gt_50_H)
                            End If
                            If (Not s.IsFuel_3_6_SNull()) Then
                                sqlInsert &= ", Fuel_3_6_S"
                                SqlInsertValues &= ", @Fuel_3_6_S"
                                myCommand.Parameters.AddWithValue("@Fuel_3_6_S", s.Fuel_3_6_S)
                            End If
                            If (Not s.IsFuel_6_12_SNull()) Then
                                sqlInsert &= ", Fuel_6_12_S"
                                SqlInsertValues &= ", @Fuel_6_12_S"
                                myCommand.Parameters.AddWithValue("@Fuel_6_12_S", s.Fuel_6_12_S)
                            End If
                            If (Not s.IsFuel_12_20_SNull()) Then
                                sqlInsert &= ", Fuel_12_20_S"
                                SqlInsertValues &= ", @Fuel_12_20_S"
                                myCommand.Parameters.AddWithValue("@Fuel_12_20_S", s.Fuel_12_20_S)
                            End If
                            If (Not s.IsFuel_20_35_SNull()) Then
                                sqlInsert &= ", Fuel_20_35_S"
                                SqlInsertValues &= ", @Fuel_20_35_S"
                                myCommand.Parameters.AddWithValue("@Fuel_20_35_S", s.Fuel_20_35_S)
                            End If
                            If (Not s.IsFuel_35_50_SNull()) Then
                                sqlInsert &= ", Fuel_35_50_S"
                                SqlInsertValues &= ", @Fuel_35_50_S"
                                myCommand.Parameters.AddWithValue("@Fuel_35_50_S", s.Fuel_35_50_S)
                            End If
                            If (Not s.IsFuel_gt_50_SNull()) Then
                                sqlInsert &= ", Fuel_GT_50_S"
                                SqlInsertValues &= ", @Fuel_GT_50_S"
                                myCommand.Parameters.AddWithValue("@Fuel_GT_50_S", s.Fuel_gt_50_S)
                            End If
                            If (Not s.IsFuel_LitterNull()) Then
                                sqlInsert &= ", Fuel_Litter"
                                SqlInsertValues &= ", @Fuel_Litter"
                                myCommand.Parameters.AddWithValue("@Fuel_Litter", s.Fuel_Litter)
                            End If
                            If (Not s.IsFuel_DuffNull()) Then
                                sqlInsert &= ", Fuel_Duff"
                                SqlInsertValues &= ", @Fuel_Duff"
                                myCommand.Parameters.AddWithValue("@Fuel_Duff", s.Fuel_Duff)
                            End If
                            'finish the sql string and run insert
                            sqlInsert &= ")"
                            SqlInsertValues &= ");"
                            myCommand.CommandText = sqlInsert & SqlInsertValues
                            ' A strata stand insert names at most 36 columns, two fewer than the
                            ' 38 of a per-plot stand insert. Otherwise, for the same values, the
                            ' statement text is identical, because the blocks add their columns in
                            ' the same order.
                            myCommand.ExecuteNonQuery()
                            myCommand.Parameters.Clear()
                        Next
                    End If

                    'strata Plots
                    If radFVSStrata.Checked Or radFVSOneStand.Checked Then
                        ' Strata plot rows likewise skip Site_Index and Site_Species. Apart from
                        ' that, they fill FVS_PlotInit with the same columns as the per-plot plot
                        ' rows.
                        For Each p As PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINSummaryDataSet.FVS_Plot_StrataRow In WorkingDataset.FVS_Plot_Strata.Rows
                            Dim sqlInsert As String = "INSERT INTO [FVS_PlotInit] ("
                            Dim SqlInsertValues As String = " VALUES ("
                            'the first part is to fill in the fields as they have information.
                            If (Not p.IsStand_CNNull()) Then
                                sqlInsert &= "STAND_CN"
                                SqlInsertValues &= "@STAND_CN"
                                ' Strata plot rows fill the stand keys first and the plot keys
                                ' next, in the same order as the per-plot plot rows. Both kinds of
                                ' plot row therefore produce the same statement text when they
                                ' hold the same fields.
                                myCommand.Parameters.AddWithValue("@STAND_CN", p.Stand_CN)
                            End If
                            If (Not p.IsStand_IDNull()) Then
                                sqlInsert &= ", STAND_ID"
                                SqlInsertValues &= ", @STAND_ID"
                                myCommand.Parameters.AddWithValue("@STAND_ID", p.Stand_ID)
                            End If
                            If (Not p.IsStandPlot_CNNull()) Then
                                sqlInsert &= ", STANDPLOT_CN"
                                SqlInsertValues &= ", @STANDPLOT_CN"
                                ' For strata plot rows, STANDPLOT_CN is again the value the
                                ' All_Plots keyword query matches. It decides which stored tree
                                ' rows that query pairs with the plot.
                                myCommand.Parameters.AddWithValue("@STANDPLOT_CN", p.StandPlot_CN)
                            End If
                            If (Not p.IsStandPlot_IDNull()) Then
                                sqlInsert &= ", STANDPLOT_ID"
                                SqlInsertValues &= ", @STANDPLOT_ID"
                                myCommand.Parameters.AddWithValue("@STANDPLOT_ID", p.StandPlot_ID)
                            End If
                            If (Not p.Is_VariantNull()) Then
                                sqlInsert &= ", Variant"
                                SqlInsertValues &= ", @Variant"
                                myCommand.Parameters.AddWithValue("@Variant", p._Variant)
                            End If
                            If (Not p.IsGroupsNull()) Then
                                sqlInsert &= ", Groups"
                                SqlInsertValues &= ", @Groups"
                                myCommand.Parameters.AddWithValue("@Groups", p.Groups)
                            End If
                            If (Not p.IsInv_YearNull()) Then
                                sqlInsert &= ", Inv_Year"
                                SqlInsertValues &= ", @Inv_Year"
                                myCommand.Parameters.AddWithValue("@Inv_Year", p.Inv_Year)
                            End If
                            If (Not p.Is_RegionNull()) Then
                                sqlInsert &= ", Region"
                                SqlInsertValues &= ", @Region"
                                ' Region goes into the Text Region column here as well, so a
                                ' Region of 3 is stored as '3', just as it is for per-plot plot
                                ' rows.
                                myCommand.Parameters.AddWithValue("@Region", p._Region)
                            End If
                            If (Not p.IsForestNull()) Then
                                sqlInsert &= ", Forest"
                                SqlInsertValues &= ", @Forest"
                                myCommand.Parameters.AddWithValue("@Forest", p.Forest)
                            End If
                            If (Not p.IsDistrictNull()) Then
                                sqlInsert &= ", District"
                                SqlInsertValues &= ", @District"
                                myCommand.Parameters.AddWithValue("@District", p.District)
                            End If
                            If (Not p.IsCompartmentNull()) Then
                                sqlInsert &= ", Compartment"
                                SqlInsertValues &= ", @Compartment"
                                myCommand.Parameters.AddWithValue("@Compartment", p.Compartment)
                            End If
                            If (Not p.IsPV_CodeNull()) Then
                                sqlInsert &= ", PV_Code"
                                SqlInsertValues &= ", @PV_Code"
                                myCommand.Parameters.AddWithValue("@PV_Code", p.PV_Code)
                            End If
                            If (Not p.IsAspectNull()) Then
                                sqlInsert &= ", Aspect"
                                SqlInsertValues &= ", @Aspect"
                                myCommand.Parameters.AddWithValue("@Aspect", p.Aspect)
                            End If
                            If (Not p.IsSlopeNull()) Then
                                sqlInsert &= ", Slope"
                                SqlInsertValues &= ", @Slope"
                                myCommand.Parameters.AddWithValue("@Slope", p.Slope)
                            End If
                            If (Not p.IsElevFtNull()) Then
                                sqlInsert &= ", ElevFt"
                                SqlInsertValues &= ", @ElevFt"
                                myCommand.Parameters.AddWithValue("@ElevFt", p.ElevFt)
                            End If
                            If (Not p.IsBasal_Area_FactorNull()) Then
                                sqlInsert &= ", Basal_Area_Factor"
                                SqlInsertValues &= ", @Basal_Area_Factor"
                                myCommand.Parameters.AddWithValue("@Basal_Area_Factor", p.Basal_Area_Factor)
                            End If
                            If (Not p.IsInv_Plot_SizeNull()) Then
                                sqlInsert &= ", Inv_Plot_Size"
                                SqlInsertValues &= ", @Inv_Plot_Size"
                                myCommand.Parameters.AddWithValue("@Inv_Plot_Size", p.Inv_Plot_Size)
                            End If
                            If (Not p.IsBrk_DBHNull()) Then
                                sqlInsert &= ", Brk_DBH"
                                SqlInsertValues &= ", @Brk_DBH"
                                myCommand.Parameters.AddWithValue("@Brk_DBH", p.Brk_DBH)
                            End If
                            If (Not p.IsNum_PlotsNull()) Then
                                sqlInsert &= ", Num_Plots"
                                SqlInsertValues &= ", @Num_Plots"
                                myCommand.Parameters.AddWithValue("@Num_Plots", p.Num_Plots)
                            End If
                            If (Not p.IsDG_MeasureNull()) Then
                                sqlInsert &= ", DG_Measure"
                                SqlInsertValues &= ", @DG_Measure"
                                myCommand.Parameters.AddWithValue("@DG_Measure", p.DG_Measure)
                            End If
                            If (Not p.IsFuel_ModelNull()) Then
                                sqlInsert &= ", Fuel_Model"
                                SqlInsertValues &= ", @Fuel_Model"
                                myCommand.Parameters.AddWithValue("@Fuel_Model", p.Fuel_Model)
                            End If
                            If (Not p.IsFuel_0_25_HNull()) Then
                                sqlInsert &= ", Fuel_0_25_H"
                                SqlInsertValues &= ", @Fuel_0_25_H"
                                myCommand.Parameters.AddWithValue("@Fuel_0_25_H", p.Fuel_0_25_H)
                            End If
                            If (Not p.IsFuel_25_1_HNull()) Then
                                sqlInsert &= ", Fuel_25_1_H"
                                SqlInsertValues &= ", @Fuel_25_1_H"
                                myCommand.Parameters.AddWithValue("@Fuel_25_1_H", p.Fuel_25_1_H)
                            End If
                            If (Not p.IsFuel_1_3_HNull()) Then
                                sqlInsert &= ", Fuel_1_3_H"
                                SqlInsertValues &= ", @Fuel_1_3_H"
                                myCommand.Parameters.AddWithValue("@Fuel_1_3_H", p.Fuel_1_3_H)
                            End If
                            If (Not p.IsFuel_3_6_HNull()) Then
                                sqlInsert &= ", Fuel_3_6_H"
                                SqlInsertValues &= ", @Fuel_3_6_H"
                                myCommand.Parameters.AddWithValue("@Fuel_3_6_H", p.Fuel_3_6_H)
                            End If
                            If (Not p.IsFuel_6_12_HNull()) Then
                                sqlInsert &= ", Fuel_6_12_H"
                                SqlInsertValues &= ", @Fuel_6_12_H"
                                myCommand.Parameters.AddWithValue("@Fuel_6_12_H", p.Fuel_6_12_H)
                            End If
                            If (Not p.IsFuel_12_20_HNull()) Then
                                sqlInsert &= ", Fuel_12_20_H"
                                SqlInsertValues &= ", @Fuel_12_20_H"
                                myCommand.Parameters.AddWithValue("@Fuel_12_20_H", p.Fuel_12_20_H)
                            End If
                            If (Not p.IsFuel_20_35_HNull()) Then
                                sqlInsert &= ", Fuel_20_35_H"
                                SqlInsertValues &= ", @Fuel_20_35_H"
                                myCommand.Parameters.AddWithValue("@Fuel_20_35_H", p.Fuel_20_35_H)
                            End If
                            If (Not p.IsFuel_35_50_HNull()) Then
                                sqlInsert &= ", Fuel_35_50_H"
                                SqlInsertValues &= ", @Fuel_35_50_H"
                                myCommand.Parameters.AddWithValue("@Fuel_35_50_H", p.Fuel_35_50_H)
                            End If
                            If (Not p.IsFuel_gt_50_HNull()) Then
                                sqlInsert &= ", Fuel_GT_50_H"
                                SqlInsertValues &= ", @Fuel_GT_50_H"
                                myCommand.Parameters.AddWithValue("@Fuel_GT_50_H", p.Fuel_gt_50_H)
                            End If
                            If (Not p.IsFuel_3_6_SNull()) Then
                                sqlInsert &= ", Fuel_3_6_S"
                                SqlInsertValues &= ", @Fuel_3_6_S"
                                myCommand.Parameters.AddWithValue("@Fuel_3_6_S", p.Fuel_3_6_S)
                            End If
                            If (Not p.IsFuel_6_12_SNull()) Then
                                sqlInsert &= ", Fuel_6_12_S"
                                SqlInsertValues &= ", @Fuel_6_12_S"
                                myCommand.Parameters.AddWithValue("@Fuel_6_12_S", p.Fuel_6_12_S)
                            End If
                            If (Not p.IsFuel_12_20_SNull()) Then
                                sqlInsert &= ", Fuel_12_20_S"
                                SqlInsertValues &= ", @Fuel_12_20_S"
                                myCommand.Parameters.AddWithValue("@Fuel_12_20_S", p.Fuel_12_20_S)
                            End If
                            If (Not p.IsFuel_20_35_SNull()) Then
                                sqlInsert &= ", Fuel_20_35_S"
                                SqlInsertValues &= ", @Fuel_20_35_S"
                                myCommand.Parameters.AddWithValue("@Fuel_20_35_S", p.Fuel_20_35_S)
                            End If
                            If (Not p.IsFuel_35_50_SNull()) Then
                                sqlInsert &= ", Fuel_35_50_S"
                                SqlInsertValues &= ", @Fuel_35_50_S"
                                myCommand.Parameters.AddWithValue("@Fuel_35_50_S", p.Fuel_35_50_S)
                            End If
                            If (Not p.IsFuel_gt_50_SNull()) Then
                                sqlInsert &= ", Fuel_GT_50_S"
                                SqlInsertValues &= ", @Fuel_GT_50_S"
                                myCommand.Parameters.AddWithValue("@Fuel_GT_50_S", p.Fuel_gt_50_S)
                            End If
                            If (Not p.IsFuel_LitterNull()) Then
                                sqlInsert &= ", Fuel_Litter"
                                SqlInsertValues &= ", @Fuel_Litter"
                                myCommand.Parameters.AddWithValue("@Fuel_Litter", p.Fuel_Litter)
                            End If
                            If (Not p.IsFuel_DuffNull()) Then
                                sqlInsert &= ", Fuel_Duff"
                                SqlInsertValues &= ", @Fuel_Duff"
                                myCommand.Parameters.AddWithValue("@Fuel_Duff", p.Fuel_Duff)
                            End If
                            'finish the sql string and run insert
                            sqlInsert &= ")"
                            SqlInsertValues &= ");"
                            myCommand.CommandText = sqlInsert & SqlInsertValues
                            ' A strata plot insert names at most 38 columns, two fewer than the 40
                            ' of a per-plot plot insert.
                            myCommand.ExecuteNonQuery()
                            ' Clearing after the last strata plot row leaves the command empty
                            ' before the tree loops add their own parameters.
                            myCommand.Parameters.Clear()
                        Next
                    End If

                Else
                End If

                'set up values to be added to the FVS_treeInit fields
                If radFVSOnePlotperStand.Checked Then
                    ' Tree rows are written one INSERT per row, with the same rule as above: only
                    ' non-null fields, and Stand_CN first without a comma.
                    For Each t As PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINSummaryDataSet.FVS_TreeRow In WorkingDataset.FVS_Tree.Rows
                        ' Only the tree rows' Stand_ID length is measured. A 27-character Stand_ID
                        ' sets the flag and a 26-character one does not. The flag only goes from
                        ' False to True, so one long name anywhere in the tree rows is enough to
                        ' raise the warning at the end.
                        If (Not t.IsStand_IDNull()) AndAlso t.Stand_ID.Length > 26 Then Len26 = True
                        ' Tree rows are written after every stand and plot row, whichever layout
                        ' is chosen. FVS_TreeInit is therefore the last row table filled before
                        ' the keyword records.
                        Dim sqlInsert As String = "INSERT INTO [FVS_TreeInit] ("
                        Dim SqlInsertValues As String = " VALUES ("
                        If (Not t.IsStand_CNNull()) Then
                            sqlInsert &= "Stand_CN"
                            SqlInsertValues &= "@Stand_CN"
                            ' The All_Stands keyword query selects tree rows by Stand_CN. A tree
                            ' row whose Stand_CN is null is stored with Stand_CN NULL and is never
                            ' selected by that query.
                            myCommand.Parameters.AddWithValue("@Stand_CN", t.Stand_CN)
                        End If
                        If (Not t.IsStand_IDNull()) Then
                            sqlInsert &= ", Stand_ID"
                            SqlInsertValues &= ", @Stand_ID"
                            myCommand.Parameters.AddWithValue("@Stand_ID", t.Stand_ID)
                        End If
                        If (Not t.IsStandPlot_CNNull()) Then
                            sqlInsert &= ", StandPlot_CN"
                            SqlInsertValues &= ", @StandPlot_CN"
                            ' The All_Plots keyword query selects tree rows by StandPlot_CN. A
                            ' tree is paired with a plot only if this value equals the
                            ' STANDPLOT_CN stored for that plot row.
                            myCommand.Parameters.AddWithValue("@StandPlot_CN", t.StandPlot_CN)
                        End If
                        If (Not t.IsStandPlot_IDNull()) Then
                            sqlInsert &= ", StandPlot_ID"
                            SqlInsertValues &= ", @StandPlot_ID"
                            ' StandPlot_ID is copied as text alongside StandPlot_CN. The stored
                            ' keyword queries never filter on it.
                            myCommand.Parameters.AddWithValue("@StandPlot_ID", t.StandPlot_ID)
                        End If
                        ' Here the dataset names differ from the table's. SampleEventDate feeds
                        ' Sample_Date, MonStatus feeds Monitoring_Status, and DefaultMonStatus
                        ' feeds Default_Monitoring_Status. Only per-plot tree rows carry these
                        ' three fields. The strata tree rows below never write them.
                        If (Not t.IsSampleEventDateNull()) Then
                            sqlInsert &= ", Sample_Date"
                            SqlInsertValues &= ", @Sample_Date"
                            myCommand.Parameters.AddWithValue("@Sample_Date", t.SampleEventDate)
                        End If
                        If (Not t.IsMonStatusNull()) Then
                            sqlInsert &= ", Monitoring_Status"
                            SqlInsertValues &= ", @Monitoring_Status"
                            myCommand.Parameters.AddWithValue("@Monitoring_Status", t.MonStatus)
                        End If
                        If (Not t.IsDefaultMonStatusNull()) Then
                            sqlInsert &= ", Default_Monitoring_Status"
                            SqlInsertValues &= ", @Default_Monitoring_Status"
                            myCommand.Parameters.AddWithValue("@Default_Monitoring_Status", t.DefaultMonStatus)
                        End If
                        If (Not t.IsTree_IDNull()) Then
                            sqlInsert &= ", Tree_ID"
                            SqlInsertValues &= ", @Tree_ID"
                            ' Tree_ID is added ahead of Plot_ID, although the index lists Plot_ID
                            ' first. The column order in an INSERT only has to match its own
                            ' VALUES list, so this order has no effect on the index or on the
                            ' stored values.
                            myCommand.Parameters.AddWithValue("@Tree_ID", t.Tree_ID)
                        End If
                        If (Not t.IsPlot_IDNull()) Then
                            sqlInsert &= ", Plot_ID"
                            SqlInsertValues &= ", @Plot_ID"
                            ' Plot_ID is Real, so a plot number bound as the text '10' is stored
                            ' as 10.0. In the index it then sorts after 9, whereas as text it
                            ' would sort before '9'.
                            myCommand.Parameters.AddWithValue("@Plot_ID", t.Plot_ID)
                        End If
                        If (Not t.IsTree_CountNull()) Then
                            sqlInsert &= ", Tree_Count"
                            SqlInsertValues &= ", @Tree_Count"
                            ' Tree_Count is Real, so a fractional count such as 0.5 is kept as it
                            ' is, and a whole count of 3 is stored as 3.0.
                            myCommand.Parameters.AddWithValue("@Tree_Count", t.Tree_Count)
                        End If
                        If (Not t.IsHistoryNull()) Then
                            sqlInsert &= ", History"
                            SqlInsertValues &= ", @History"
                            myCommand.Parameters.AddWithValue("@History", t.History)
                        End If
                        If (Not t.IsSpeciesNull()) Then
                            sqlInsert &= ", Species"
                            SqlInsertValues &= ", @Species"
                            ' Species is Text. A code bound as the integer 122 is stored as the
                            ' text '122', and a text code such as '012' keeps its leading zero.
                            myCommand.Parameters.AddWithValue("@Species", t.Species)
                        End If
                        If (Not t.IsSciNameNull()) Then
                            sqlInsert &= ", SciName"
                            SqlInsertValues &= ", @SciName"
                            myCommand.Parameters.AddWithValue("@SciName", t.SciName)
                        End If

                        If (Not t.IsDBHNull()) Then
                            sqlInsert &= ", DBH"
                            SqlInsertValues &= ", @DBH"
                            ' DBH, DG, Ht, HtTopK, CrRatio and LiCrBHt are Real. The schema's
                            ' Diameter_Height and HtG columns have no block in this loop, so they
                            ' stay NULL in every tree row it writes.
                            myCommand.Parameters.AddWithValue("@DBH", t.DBH)
                        End If
                        If (Not t.IsDGNull()) Then
                            sqlInsert &= ", DG"
                            SqlInsertValues &= ", @DG"
                            myCommand.Parameters.AddWithValue("@DG", t.DG)
                        End If
                        If (Not t.IsHtNull()) Then
                            sqlInsert &= ", Ht"
                            SqlInsertValues &= ", @Ht"
                            myCommand.Parameters.AddWithValue("@Ht", t.Ht)
                        End If
                        If (Not t.IsHtTopKNull()) Then
                            sqlInsert &= ", HtTopK"
                            SqlInsertValues &= ", @HtTopK"
                            myCommand.Parameters.AddWithValue("@HtTopK", t.HtTopK)
                        End If
                        If (Not t.IsCrRatioNull()) Then
                            sqlInsert &= ", CrRatio"
                            SqlInsertValues &= ", @CrRatio"
                            myCommand.Parameters.AddWithValue("@CrRatio", t.CrRatio)
                        End If
                        If (Not t.IsCrwnClNull()) Then
                            sqlInsert &= ", CrwnCl"
                            SqlInsertValues &= ", @CrwnCl"
                            ' CrwnCl is the one Text column among the crown fields. A crown class
                            ' given as 3 is stored as the text '3', while CrRatio just before it
                            ' stores 3 as 3.0.
                            myCommand.Parameters.AddWithValue("@CrwnCl", t.CrwnCl)
                        End If
                        If (Not t.IsLiCrBHtNull()) Then
                            sqlInsert &= ", LiCrBHt"
                            SqlInsertValues &= ", @LiCrBHt"
                            myCommand.Parameters.AddWithValue("@LiCrBHt", t.LiCrBHt)
                        End If
                        If (Not t.IsDamage1Null()) Then
                            sqlInsert &= ", Damage1"
                            SqlInsertValues &= ", @Damage1"
                            ' Damage and severity come as three numbered pairs. Each member is
                            ' tested on its own, so a row may carry Damage1 with Severity1 left
                            ' NULL.
                            myCommand.Parameters.AddWithValue("@Damage1", t.Damage1)
                        End If
                        If (Not t.IsSeverity1Null()) Then
                            sqlInsert &= ", Severity1"
                            SqlInsertValues &= ", @Severity1"
                            myCommand.Parameters.AddWithValue("@Severity1", t.Severity1)
                        End If
                        If (Not t.IsDamage2Null()) Then
                            sqlInsert &= ", Damage2"
                            SqlInsertValues &= ", @Damage2"
                            myCommand.Parameters.AddWithValue("@Damage2", t.Damage2)
                        End If
                        If (Not t.IsSeverity2Null()) Then
                            sqlInsert &= ", Severity2"
                            SqlInsertValues &= ", @Severity2"
                            myCommand.Parameters.AddWithValue("@Severity2", t.Severity2)
                        End If
                        If (Not t.IsDamage3Null()) Then
                            sqlInsert &= ", Damage3"
                            SqlInsertValues &= ", @Damage3"
                            myCommand.Parameters.AddWithValue("@Damage3", t.Damage3)
                        End If
                        If (Not t.IsSeverity3Null()) Then
                            sqlInsert &= ", Severity3"
                            SqlInsertValues &= ", @Severity3"
                            myCommand.Parameters.AddWithValue("@Severity3", t.Severity3)
                        End If
                        If (Not t.IsSlopeNull()) Then
                            sqlInsert &= ", Slope"
                            SqlInsertValues &= ", @Slope"
                            ' Slope is Integer in this table, so 30.0 is stored as 30. A value of
                            ' 30.5 cannot become an integer without loss and is kept as 30.5.
                            myCommand.Parameters.AddWithValue("@Slope", t.Slope)
                        End If
                        If (Not t.IsAspectNull()) Then
                            sqlInsert &= ", Aspect"
                            SqlInsertValues &= ", @Aspect"
                            ' Aspect is the last field. With every tested field set, a per-plot
                            ' tree insert names 28 columns. TreeValue, Prescription, Age, PV_Code,
                            ' TopoCode and SitePrep have no block and stay NULL.
                            myCommand.Parameters.AddWithValue("@Aspect", t.Aspect)
                        End If
                        'finish the sql string and run insert
                        sqlInsert &= ")"
                        SqlInsertValues &= ");"
                        ' A tree row with only Stand_CN, Plot_ID and DBH set gives INSERT INTO
                        ' [FVS_TreeInit] (Stand_CN, Plot_ID, DBH) VALUES (@Stand_CN, @Plot_ID,
                        ' @DBH); and every other column of that row stays NULL.
                        myCommand.CommandText = sqlInsert & SqlInsertValues
                        myCommand.ExecuteNonQuery()
                        ' The command is shared, so clearing here keeps this tree row's parameters
                        ' out of the next row's insert.
                        myCommand.Parameters.Clear()
                    Next
                End If

                'Strata Trees
                If radFVSStrata.Checked Or radFVSOneStand.Checked Then
                    ' Strata tree rows fill the same columns as per-plot tree rows, except the
                    ' sample date and the two monitoring statuses. Slope appears earlier in the
                    ' list here, which changes only the column order in the statement, not the
                    ' values stored.
                    For Each ts As PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINSummaryDataSet.FVS_Tree_StrataRow In WorkingDataset.FVS_Tree_Strata.Rows
                        ' This is the same length test as for the per-plot tree rows, and it feeds
                        ' the same flag. Either set of tree rows can trigger the single warning
                        ' shown after the export.
                        If (Not ts.IsStand_IDNull()) AndAlso ts.Stand_ID.Length > 26 Then Len26 = True
                        ' Strata trees go into the same FVS_TreeInit table as per-plot trees. The
                        ' table has no unique constraint, so if both tree loops run, rows from
                        ' both sets are kept side by side.
                        Dim sqlInsert As String = "INSERT INTO [FVS_TreeInit] ("
                        Dim SqlInsertValues As String = " VALUES ("
                        If (Not ts.IsStand_CNNull()) Then
                            sqlInsert &= "Stand_CN"
                            SqlInsertValues &= "@Stand_CN"
                            ' As with per-plot trees, the All_Stands query filters tree rows on
                            ' this Stand_CN, and the All_Plots query filters them on the
                            ' StandPlot_CN written just below.
                            myCommand.Parameters.AddWithValue("@Stand_CN", ts.Stand_CN)
                        End If
                        If (Not ts.IsStand_IDNull()) Then
                            sqlInsert &= ", Stand_ID"
                            SqlInsertValues &= ", @Stand_ID"
                            myCommand.Parameters.AddWithValue("@Stand_ID", ts.Stand_ID)
                        End If
                        If (Not ts.IsStandPlot_CNNull()) Then
                            sqlInsert &= ", StandPlot_CN"
                            SqlInsertValues &= ", @StandPlot_CN"
                            myCommand.Parameters.AddWithValue("@StandPlot_CN", ts.StandPlot_CN)
                        End If
                        If (Not ts.IsStandPlot_IDNull()) Then
                            sqlInsert &= ", StandPlot_ID"
                            SqlInsertValues &= ", @StandPlot_ID"
                            myCommand.Parameters.AddWithValue("@StandPlot_ID", ts.StandPlot_ID)
                        End If
                        If (Not ts.IsTree_IDNull()) Then
                            sqlInsert &= ", Tree_ID"
                            SqlInsertValues &= ", @Tree_ID"
                            ' Tree_ID again comes before Plot_ID, as in the per-plot loop. Only
                            ' the column list changes order, never which value lands in which
                            ' column.
                            myCommand.Parameters.AddWithValue("@Tree_ID", ts.Tree_ID)
                        End If
                        If (Not ts.IsPlot_IDNull()) Then
                            sqlInsert &= ", Plot_ID"
                            SqlInsertValues &= ", @Plot_ID"
                            myCommand.Parameters.AddWithValue("@Plot_ID", ts.Plot_ID)
                        End If
                        If (Not ts.IsTree_CountNull()) Then
                            sqlInsert &= ", Tree_Count"
                            SqlInsertValues &= ", @Tree_Count"
                            myCommand.Parameters.AddWithValue("@Tree_Count", ts.Tree_Count)
                        End If
                        If (Not ts.IsHistoryNull()) Then
                            sqlInsert &= ", History"
                            SqlInsertValues &= ", @History"
                            myCommand.Parameters.AddWithValue("@History", ts.History)
                        End If
                        If (Not ts.IsSpeciesNull()) Then
                            sqlInsert &= ", Species"
                            SqlInsertValues &= ", @Species"
                            myCommand.Parameters.AddWithValue("@Species", ts.Species)
                        End If
                        If (Not ts.IsSciNameNull()) Then
                            sqlInsert &= ", SciName"
                            SqlInsertValues &= ", @SciName"
                            myCommand.Parameters.AddWithValue("@SciName", ts.SciName)
                        End If

                        If (Not ts.IsDBHNull()) Then
                            sqlInsert &= ", DBH"
                            SqlInsertValues &= ", @DBH"
                            myCommand.Parameters.AddWithValue("@DBH", ts.DBH)
                        End If
                        If (Not ts.IsDGNull()) Then
                            sqlInsert &= ", DG"
                            SqlInsertValues &= ", @DG"
                            myCommand.Parameters.AddWithValue("@DG", ts.DG)
                        End If
                        If (Not ts.IsHtNull()) Then
                            sqlInsert &= ", Ht"
                            SqlInsertValues &= ", @Ht"
                            myCommand.Parameters.AddWithValue("@Ht", ts.Ht)
                        End If
                        If (Not ts.IsHtTopKNull()) Then
                            sqlInsert &= ", HtTopK"
                            SqlInsertValues &= ", @HtTopK"
                            myCommand.Parameters.AddWithValue("@HtTopK", ts.HtTopK)
                        End If
                        If (Not ts.IsCrRatioNull()) Then
                            sqlInsert &= ", CrRatio"
                            SqlInsertValues &= ", @CrRatio"
                            myCommand.Parameters.AddWithValue("@CrRatio", ts.CrRatio)
                        End If
                        If (Not ts.IsCrwnClNull()) Then
                            sqlInsert &= ", CrwnCl"
                            SqlInsertValues &= ", @CrwnCl"
                            myCommand.Parameters.AddWithValue("@CrwnCl", ts.CrwnCl)
                        End If
                        If (Not ts.IsLiCrBHtNull()) Then
                            sqlInsert &= ", LiCrBHt"
                            SqlInsertValues &= ", @LiCrBHt"
                            myCommand.Parameters.AddWithValue("@LiCrBHt", ts.LiCrBHt)
                        End If
                        If (Not ts.IsSlopeNull()) Then
                            sqlInsert &= ", Slope"
                            SqlInsertValues &= ", @Slope"
                            myCommand.Parameters.AddWithValue("@Slope", ts.Slope)
                        End If
                        If (Not ts.IsDamage1Null()) Then
                            sqlInsert &= ", Damage1"
                            SqlInsertValues &= ", @Damage1"
                            myCommand.Parameters.AddWithValue("@Damage1", ts.Damage1)
                        End If
                        If (Not ts.IsSeverity1Null()) Then
                            sqlInsert &= ", Severity1"
                            SqlInsertValues &= ", @Severity1"
                            myCommand.Parameters.AddWithValue("@Severity1", ts.Severity1)
                        End If
                        If (Not ts.IsDamage2Null()) Then
                            sqlInsert &= ", Damage2"
                            SqlInsertValues &= ", @Damage2"
                            myCommand.Parameters.AddWithValue("@Damage2", ts.Damage2)
                        End If
                        If (Not ts.IsSeverity2Null()) Then
                            sqlInsert &= ", Severity2"
                            SqlInsertValues &= ", @Severity2"
                            myCommand.Parameters.AddWithValue("@Severity2", ts.Severity2)
                        End If
                        If (Not ts.IsDamage3Null()) Then
                            sqlInsert &= ", Damage3"
                            SqlInsertValues &= ", @Damage3"
                            myCommand.Parameters.AddWithValue("@Damage3", ts.Damage3)
                        End If
                        If (Not ts.IsSeverity3Null()) Then
                            sqlInsert &= ", Severity3"
                            SqlInsertValues &= ", @Severity3"
                            myCommand.Parameters.AddWithValue("@Severity3", ts.Severity3)
                        End If
                        If (Not ts.IsAspectNull()) Then
                            sqlInsert &= ", Aspect"
                            SqlInsertValues &= ", @Aspect"
                            ' With every tested field set, a strata tree insert names 25 columns,
                            ' against 28 for a per-plot tree insert.
                            myCommand.Parameters.AddWithValue("@Aspect", ts.Aspect)
                        End If
                        'finish the sql string and run insert
                        sqlInsert &= ")"
                        SqlInsertValues &= ");"
                        myCommand.CommandText = sqlInsert & SqlInsertValues
                        myCommand.ExecuteNonQuery()
                        ' The final clear leaves the command with no parameters before the keyword
                        ' inserts, which bind @FVSKeywords on their own.
                        myCommand.Parameters.Clear()
                    Next
                End If

                'these are view queries that will be added to stand and plot tables.
                'I think all we need here is a way to point to the db.
                strGrpAddFile.Append("Database" & System.Environment.NewLine)
                ' Each query in the block opens with its own keyword line, StandSQL or TreeSQL,
                ' and closes with EndSQL, and the whole block ends with End. The lines are stored
                ' in exactly the order they are appended here.
                strGrpAddFile.Append("DSNIn" & System.Environment.NewLine)
                ' The path goes on its own line after the keyword line. Every keyword line is
                ' joined with Environment.NewLine, so the stored text keeps one keyword or value
                ' per line.
                strGrpAddFile.Append(txtFileDirectory.Text & System.Environment.NewLine)
                strGrpAddFile.Append("StandSQL" & System.Environment.NewLine)
                ' SELECT * returns every column of the table. Columns that the inserts left NULL
                ' therefore come back as NULL values rather than being missing from the result.
                strGrpAddFile.Append("SELECT *" & System.Environment.NewLine)
                strGrpAddFile.Append("FROM FVS_PlotInit" & System.Environment.NewLine)
                ' The quotes and the %Stand_CN% token are stored as literal keyword text. Nothing
                ' is bound for them on this command, so they reach the database exactly as written
                ' here. In this block, plot and tree rows are matched on StandPlot_CN, so each
                ' plot row is selected by its own key. The All_Stands block below matches on
                ' Stand_CN instead.
                strGrpAddFile.Append("WHERE StandPlot_CN = '%Stand_CN%'" & System.Environment.NewLine)
                strGrpAddFile.Append("EndSQL" & System.Environment.NewLine)
                strGrpAddFile.Append("TreeSQL" & System.Environment.NewLine)
                strGrpAddFile.Append("SELECT *" & System.Environment.NewLine)
                strGrpAddFile.Append("FROM FVS_TreeInit" & System.Environment.NewLine)
                strGrpAddFile.Append("WHERE StandPlot_CN = '%Stand_CN%'" & System.Environment.NewLine)
                strGrpAddFile.Append("EndSQL" & System.Environment.NewLine)
                ' With a path of C:\Data\Run.db, the finished plot-level text has fourteen lines:
                ' Database, DSNIn, C:\Data\Run.db, StandSQL, SELECT *, FROM FVS_PlotInit, its
                ' WHERE line, EndSQL, TreeSQL, SELECT *, FROM FVS_TreeInit, its WHERE line, EndSQL
                ' and End. Each line is followed by a line break.
                strGrpAddFile.Append("End" & System.Environment.NewLine)

                ' The stand-level block is built to the same fourteen-line shape. Only the table
                ' in the first FROM line and the column in the two WHERE lines differ.
                strFvsKey.Append("Database" & System.Environment.NewLine)
                strFvsKey.Append("DSNIn" & System.Environment.NewLine)
                ' The path is read from txtFileDirectory.Text again rather than from DBLocation.
                ' Nothing in this method changes the box between the two reads, so both hold the
                ' same text.
                strFvsKey.Append(txtFileDirectory.Text & System.Environment.NewLine)
                strFvsKey.Append("StandSQL" & System.Environment.NewLine)
                strFvsKey.Append("SELECT *" & System.Environment.NewLine)
                strFvsKey.Append("FROM FVS_StandInit" & System.Environment.NewLine)
                ' The stand-level block reads FVS_StandInit and, below, FVS_TreeInit, both
                ' filtered on Stand_CN, whereas the plot-level block above filters on
                ' StandPlot_CN. The token is again literal text, not a parameter.
                strFvsKey.Append("WHERE Stand_CN = '%Stand_CN%'" & System.Environment.NewLine)
                strFvsKey.Append("EndSQL" & System.Environment.NewLine)
                strFvsKey.Append("TreeSQL" & System.Environment.NewLine)
                strFvsKey.Append("SELECT *" & System.Environment.NewLine)
                strFvsKey.Append("FROM FVS_TreeInit" & System.Environment.NewLine)
                strFvsKey.Append("WHERE Stand_CN = '%Stand_CN%'" & System.Environment.NewLine)
                strFvsKey.Append("EndSQL" & System.Environment.NewLine)
                strFvsKey.Append("End" & System.Environment.NewLine)

                ' The table was created as FVS_GroupAddFilesAndKeywords. SQLite matches table
                ' names without regard to case, so this differently cased, bracketed name refers
                ' to the same table.
                Dim SqlGroupAddFilesInsert As String = "INSERT INTO [FVS_GroupAddFilesAndKeyWords] ("
                Dim SqlGroupAddFilesSQL As String = " VALUES ("
                ' The column list names only Groups and FVSKeywords, so the VALUES list below must
                ' supply exactly two items, in that order.
                SqlGroupAddFilesInsert &= "Groups, FVSKeywords"
                ' The group name is literal text in the statement. The keyword text is bound as a
                ' parameter, so its line breaks and single quotes are stored unchanged.
                SqlGroupAddFilesSQL &= "'All_Plots', @FVSKeywords"
                myCommand.Parameters.AddWithValue("@FVSKeywords", strGrpAddFile.ToString)
                SqlGroupAddFilesInsert &= ")"
                SqlGroupAddFilesSQL &= ");"
                ' The joined text is INSERT INTO [FVS_GroupAddFilesAndKeyWords] (Groups,
                ' FVSKeywords) VALUES ('All_Plots', @FVSKeywords); with the plot-level block bound
                ' to its one parameter.
                myCommand.CommandText = SqlGroupAddFilesInsert & SqlGroupAddFilesSQL
                myCommand.ExecuteNonQuery()
                ' This clear allows the same @FVSKeywords name to be added again for the
                ' All_Stands record without a second copy of the parameter.
                myCommand.Parameters.Clear()

                ' Both strings are assigned fresh rather than appended to, so the second statement
                ' does not carry the first one's column list or values.
                SqlGroupAddFilesInsert = "INSERT INTO [FVS_GroupAddFilesAndKeyWords] ("
                SqlGroupAddFilesSQL = " VALUES ("
                SqlGroupAddFilesInsert &= "Groups, FVSKeywords"
                ' The second record stores the stand-level block under the group name All_Stands.
                ' One row exists per group name, and nothing here checks for an earlier row with
                ' the same name, since the file was created empty.
                SqlGroupAddFilesSQL &= "'All_Stands', @FVSKeywords"
                ' This binds strFvsKey, the stand-level block. The All_Stands row therefore holds
                ' the queries that read FVS_StandInit and select trees by Stand_CN.
                myCommand.Parameters.AddWithValue("@FVSKeywords", strFvsKey.ToString)
                SqlGroupAddFilesInsert &= ")"
                SqlGroupAddFilesSQL &= ");"
                myCommand.CommandText = SqlGroupAddFilesInsert & SqlGroupAddFilesSQL
                ' After this insert, the keyword table holds its two rows. If this insert failed,
                ' only the All_Plots row would remain, because the first insert has already
                ' committed.
                myCommand.ExecuteNonQuery()
                myCommand.Parameters.Clear()

                ' The connection is released here only after every table, row and keyword record
                ' above has been written without an exception.
                myCommand.Connection.Close()
                ' myCommand.Connection refers to the same object as myConnection. On the success
                ' path, this connection is disposed here and then again in the Finally block.
                myCommand.Connection.Dispose()
                ' The warning comes after the connection is closed, so the file is no longer open
                ' while the modal box waits for the user. The message also names a 40-character
                ' limit for Stand_CN, but only the Stand_ID length set the flag.
                If Len26 = True Then
                    ' MsgBox is modal and blocks until the user dismisses it, so the method
                    ' returns only after the warning is closed.
                    MsgBox("One or more Macroplot Names > 26 characters in length." & vbCrLf & vbCrLf &
                        "FVS will truncate Stand_ID at 26 characters." & vbCrLf &
                        "FVS will truncate Stand_CN at 40 characters.", MsgBoxStyle.Exclamation, "FVS Export Warning")
                End If
            Catch ex As Exception
                ' Any failure ends the export here. The exception is logged and not rethrown, so
                ' the caller returns normally and the long-name warning is not shown. Any tables
                ' and rows written before the failure remain in the file.
                LogExceptionInFunction(ex, False)
            Finally
                ' The command is disposed whether the Try ran to the end or the Catch ran. The
                ' connection is disposed next. Disposing a SQLiteConnection also closes it, which
                ' covers the failure path where the Close above was never reached.
                myCommand.Dispose()
                myConnection.Dispose()
            End Try
        End Sub

#End Region


    End Class

End Namespace
