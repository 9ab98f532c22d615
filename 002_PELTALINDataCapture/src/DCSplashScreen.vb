''' <summary>
''' Splash form that shows a background image chosen by the database edition named in the
''' application settings, plus a random usage tip and the application version. The constructor sets
''' the image right after the designer builds the layout. The Load handler later fills the tip and
''' version labels. The Tips array is a field initializer, so it is filled before the constructor
''' body runs and is ready by the time Load fires.
''' </summary>
Public NotInheritable Class DCSplashScreen

    Public Sub New()
        InitializeComponent()

        'pick the background image for the configured database edition
        Dim dbType As String = System.Configuration.ConfigurationSettings.AppSettings("DbType")
        ' The comparisons are exact string matches. If the DbType setting is missing or holds any
        ' other value, no branch runs and the form keeps whatever background the designer gave it.
        If dbType = "SQLCE" Then
            Me.BackgroundImage = Global.PELTALIN.DataCapture.My.Resources.Resources.PELTALIN_Lite_Splash_Screen_500x576_150dpi
        ElseIf dbType = "SQLMT" Then
            Me.BackgroundImage = Global.PELTALIN.DataCapture.My.Resources.Resources.PELTALIN_SQL_MT_Splash_Screen_500x576_150dpi
        ElseIf dbType = "SQLServer" Then
            Me.BackgroundImage = Global.PELTALIN.DataCapture.My.Resources.Resources.PELTALIN_Splash_Screen_500x576_150dpi
        End If
    End Sub

    ''' <summary>
    ''' Runs when the form is first loaded, after the constructor, so both labels are set before the
    ''' splash is displayed.
    ''' </summary>
    Private Sub DCSplashScreen_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        'get a Random Number 0 to the number of elements in our tips array -1
        Dim oRand As New Random
        ' Random.Next gives a non-negative integer, so Mod always yields a valid index. For
        ' example, with 30 tips a draw of 47 gives 47 Mod 30 = 17, which selects the eighteenth
        ' tip.
        Me.ProTip.Text = "Tip: " & Tips(oRand.Next Mod Tips.Length)

        'get the version number
        Me.lblVersion.Text = String.Format("Version {0}", My.Application.gbl_ApplicationVersion)

    End Sub

    ''' <summary>
    ''' Only the Load handler reads these tips. Adding or removing entries needs no other change,
    ''' because the index is taken modulo the array's length.
    ''' </summary>
    Private Tips() As String = { _
        "Save early -- save often.", _
        "Use arrows or TAB to move between fields.  Use ENTER to reach start of next line.", _
        "Change column sizes by dragging the column edge to make the headings more visible.", _
        "Change a row’s size by dragging the bottom edge of the row.", _
        "Hover the mouse over column or row labels to see data descriptions.", _
        "To add a project unit, macroplot, or sample event, use ‘New’ in Project Management.", _
        "Use the ‘Project-File’ tab to save and recall often-used settings in Reports and Analysis.", _
        "Export report or analysis summaries for storage or further analysis using the ‘disk’ icon.", _
        "Use the ‘Metadata’ tab to store vital descriptions, notes, or comments about a macroplot.", _
        "Each sample method has three ‘user variable’ fields if you need to create new variables.", _
        "Begin typing choices within drop-down boxes to speed data entry.", _
        "The PELTALIN User Guide has answers to many commonly asked questions.", _
        "Create picklists to speed entry of species’ names.", _
        "Make custom classifications on any numeric field using the Query functions.", _
        "Assign sampling protocols/methods to a sampling event using ‘Add/Remove Protocols.’", _
        "Enter data in the field on your PDA using PELTALIN-PDA.", _
        "See the PELTALIN Website for program updates and information (http://www.fire-software.example/peltalin).", _
        "Use the PELTALIN Forum to share experiences and solutions with other PELTALIN users.", _
        "‘Padlock’ icons indicate fields where data entry is limited to a provided list.", _
        "Give photos descriptive names and store them in a PELTALIN_Photos folder for easy access.", _
        "Mouse click on column headings in the entry/edit screens to sort data.", _
        "Share local species lists and picklists with others using the import & export functions.", _
        "Fields without padlock icons let you select from the list or type in your own value.", _
        "Data that will be analyzed together should be stored in one Administrative Unit.", _
        "Use cut-and-paste to copy reports or analyses into other documents.", _
        "Import only the protocols you need (you can add more later).", _
        "'Fuel Constants Sets' let you customize many biomass calculations.", _
        "Assign monitoring status to sample events in Reports and Analysis.", _
        "Use ‘Replace a Species’ to update a species name in a sample event(s) or project unit.", _
        "Add spatial analyses to your projects with PELTALIN-GIS." _
    }

End Class
