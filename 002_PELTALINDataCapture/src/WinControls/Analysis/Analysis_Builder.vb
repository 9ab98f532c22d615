' Declares the instance state and fixed option values of a partial, designer-attributed builder
' control. The state is a project unit row, a join table, running totals, and found and missing
' counters. The fixed values are three groups of zero-based index constants and three lists of
' coded dropdown labels. Because these are instance fields, the totals and counters keep their
' values between uses of the same control instance.
Imports PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINDataSet
Imports PELTALIN.ClassLibrary.WinControls
Imports PELTALIN.StatisticalAnalysis
Imports PELTALIN.DataCapture.WinControls.Export.Query
Imports PELTALIN.SharedResources.Localization
Imports System.Data.Common

Imports PELTALIN.ErrorModule.ErrorHandler


Namespace WinControls.Analysis
<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Analysis_Builder
    Inherits AbstractBuilderControl


    'Required by the Controls Designer



#Region "Class Variables"
    'Report Headers
    Private _Alpha As String
    Private _ProjectUnitRow As ProjectUnitRow

    Private _JoinTable As DataTable

    'FVS Export


#End Region

#Region " Variables for the Fuels Report Generation "
    Private b_DDH_Warning As Boolean
    Private MTC As MTC
    Private Sap As Sap
    Private Seed As Seed
    Private Const eS_Missing As String = "Missing"
    ''' <summary>
    ''' A numeric missing marker of -1 means a genuine value of -1 cannot be told apart from a
    ''' missing one.
    ''' </summary>
    Private Const eD_Missing As Double = -1


    ''' <summary>
    ''' Indices 0 through 6 make seven contiguous slots, so anything sized by this group needs
    ''' length em_Inc + 1, which is 7.
    ''' </summary>
    Private Const em_DDH As Integer = 0
    Private Const em_Min As Integer = 1
    Private Const em_Max As Integer = 2
    Private Const em_CN As Integer = 3
    Private Const em_LD As Integer = 4
    Private Const em_CC As Integer = 5
    Private Const em_Inc As Integer = 6

    ''' <summary>
    ''' Five slots, 0 through 4, with no DDH or CC entry, so a shared name maps to a different index
    ''' here (esp_CN is 2 while em_CN is 3).
    ''' </summary>
    Private Const esp_Min As Integer = 0
    Private Const esp_Max As Integer = 1
    Private Const esp_CN As Integer = 2
    Private Const esp_LD As Integer = 3
    Private Const esp_Inc As Integer = 4

    ''' <summary>
    ''' Six slots, 0 through 5; esd_AC takes 4 and pushes esd_Inc to 5, so an index from one group
    ''' must never be used with another group.
    ''' </summary>
    Private Const esd_Min As Integer = 0
    Private Const esd_Max As Integer = 1
    Private Const esd_CN As Integer = 2
    Private Const esd_LD As Integer = 3
    Private Const esd_AC As Integer = 4
    Private Const esd_Inc As Integer = 5

    Private d_TreeCount_TOT As Double
    Private d_BA_TOT As Double

    ''' <summary>
    ''' Each Missing count pairs with a Found count so a share can be derived; for example, 3
    ''' missing and 9 found gives 3 of 12 missing.
    ''' </summary>
    Private dN_DRC_Missing As Integer
    Private dN_Hgt_Missing As Integer
    Private dN_DRC_Found As Integer
    Private dN_Hgt_Found As Integer

    Private Const e_DBH As String = "DBH"         'Constant for diameter
    Private Const e_DRC As String = "DRC"         'Constant for root collar diameter
    Private Const e_HT As String = "HT"           'Constant for height

    'Constants For Live/Dead Status Options 
    Private Const e_All_Status As String = "A - All"
    ''' <summary>
    ''' Each option is a code, then " - ", then a label.
    ''' </summary>
    Private Const e_All_Live As String = "V - All Live"
    Private Const e_LiveDead As String = "O - Only Live & Dead"
    Private Const e_Live As String = "L - Live"
    Private Const e_Healthy As String = "H - Healthy"
    Private Const e_Unhealthy As String = "U - Unhealthy"
    Private Const e_Sick As String = "S - Sick"
    Private Const e_Dead As String = "D - Dead"
    Private Const e_Injury As String = "I - Injury"
    Private Const e_St_NotAssessed As String = "X - Not Assessed"

    'Constants for Crown Class Report Options Dropdown
    Private Const e_All_CC As String = "A - All"
    ''' <summary>
    ''' Codes here run from one to three letters (D, SC, LBS), so the code is not a fixed-width
    ''' prefix. Labels use underscores where the status list uses spaces, so text must match
    ''' exactly.
    ''' </summary>
    Private Const e_Dominant As String = "D - Dominant"
    Private Const e_Codominant As String = "C - Codominant"
    Private Const e_Intermediate As String = "I - Intermediate"
    Private Const e_Suppressed As String = "S - Suppressed"
    Private Const e_Open_Grown As String = "O - Open_Grown"
    Private Const e_Emergent As String = "E - Emergent"
    Private Const e_Subcanopy As String = "SC - Subcanopy"
    Private Const e_Recent_Snag As String = "RS - Recent_Snag"
    Private Const e_Loose_Bark_Snag As String = "LBS - Loose_Bark_Snag"
    Private Const e_Clean_Snag As String = "CS - Clean_Snag"
    Private Const e_Broken_Above_DBH As String = "BAD - Broken_Above_DBH"
    Private Const e_Broken_Below_DBH As String = "BBD - Broken_Below_DBH"
    Private Const e_Dead_And_Down As String = "DD - Dead_And_Down"
    Private Const e_Cut_Stump As String = "CUS - Cut_Stump"
    Private Const e_CC_Not_Assessed As String = "X - Not_Assessed"

    'Constants for Seedling Maturity Report Options Dropdown
    Private Const e_All_AgeClass As String = "A - All"
    ''' <summary>
    ''' "A - All" here is the same text as in the status and crown class lists, so a selected value
    ''' alone does not show which list it came from.
    ''' </summary>
    Private Const e_ImmatureSeedling As String = "I - Immature Seedling"
    Private Const e_MatureSeedling As String = "M - Mature Seedling"
    Private Const e_Resprout As String = "R - Resprout"
    Private Const e_Topkill As String = "T - Top kill"
    Private Const e_AC_NotAssessed As String = "X - Not Assessed"

    'Constants for Speices and Diameters Reports Options
    Private Const e_Sep As String = "--"

#End Region

End Class
End Namespace
