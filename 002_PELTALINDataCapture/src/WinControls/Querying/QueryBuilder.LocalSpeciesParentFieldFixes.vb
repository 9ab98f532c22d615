' Rewrites query text that uses LSparent_ placeholder columns into real species column references.
' It does this in two forms: bare MasterSpecies_ or AuxSpecies_ column names, and table-qualified
' expressions for GROUP BY text. Both functions are pure string transforms that run the same
' placeholders through an ordered chain of case-sensitive substring replacements. A Nothing
' argument throws when the first Replace is called.
Imports PELTALIN.DataCapture.DataAccess.DataAccess


Namespace WinControls.Querying

    Partial Public Class QueryBuilder
        Inherits System.Windows.Forms.UserControl


#Region " Support Methods"

        ''' <summary>
        ''' Produces bare column names with no table qualifier or fallback. Placeholders are matched
        ''' anywhere in the text, including inside quoted literals.
        ''' </summary>
        Private Function FixLSParentFieldForQueryMt(ByVal BadString As String) As String

            BadString = BadString.Replace("LSparent_SymbolKey", "MasterSpecies_SymbolKey")
            BadString = BadString.Replace("LSparent_Synonym_SymbolKey", "MasterSpecies_Synonym_SymbolKey")
            BadString = BadString.Replace("LSparent_Symbol", "MasterSpecies_Symbol")
            BadString = BadString.Replace("LSparent_DefaultLifeFormGUID", "MasterSpecies_DefaultLifeFormGUID")
            BadString = BadString.Replace("LSparent_ScientificName", "MasterSpecies_ScientificName")
            BadString = BadString.Replace("LSparent_CommonName", "MasterSpecies_CommonName")
            ' Replace is ordinal and case-sensitive, so only this exact capital-P spelling is
            ' matched here.
            BadString = BadString.Replace("LSParent_ITIS_TSN", "MasterSpecies_ITIS_TSN")
            BadString = BadString.Replace("LSparent_Genus", "MasterSpecies_Genus")
            BadString = BadString.Replace("LSparent_NotBiological", "MasterSpecies_NotBiological")
            BadString = BadString.Replace("LSparent_Family", "MasterSpecies_Family")
            BadString = BadString.Replace("LSparent_LifeForm1GUID", "MasterSpecies_LifeForm1GUID")
            BadString = BadString.Replace("LSparent_LifeForm2GUID", "MasterSpecies_LifeForm2GUID")
            BadString = BadString.Replace("LSparent_LifeForm3GUID", "MasterSpecies_LifeForm3GUID")
            BadString = BadString.Replace("LSparent_Nativity", "MasterSpecies_Nativity")
            BadString = BadString.Replace("LSparent_Lifecycle", "MasterSpecies_Lifecycle")
            BadString = BadString.Replace("LSparent_PreferredName", "MasterSpecies_PreferredName")

            ' These two flags come only from AuxSpecies, so they take that prefix instead of
            ' MasterSpecies.
            BadString = BadString.Replace("LSparent_IsUnlisted", "AuxSpecies_IsUnlisted")
            BadString = BadString.Replace("LSparent_IsUnknown", "AuxSpecies_IsUnknown")

            Return BadString

        End Function

        ''' <summary>
        ''' Gives each placeholder a table-qualified expression. Where both tables carry the field,
        ''' it uses ISNULL to fall back to AuxSpecies when the MasterSpecies value is null. For
        ''' example, "LSparent_Genus" becomes "ISNULL(MasterSpecies.MasterSpecies_Genus,
        ''' AuxSpecies.AuxSpecies_Genus)".
        ''' </summary>
        Private Function FixLSParentFieldForGroupBy(ByVal BadString As String) As String

            ' Order matters more here than in the function above. If Symbol ran first,
            ' "LSparent_SymbolKey" would become the ISNULL expression followed by a stray "Key",
            ' which is invalid SQL.
            BadString = BadString.Replace("LSparent_SymbolKey", "MasterSpecies.MasterSpecies_SymbolKey")
            BadString = BadString.Replace("LSparent_Synonym_SymbolKey", "MasterSpecies.MasterSpecies_Synonym_SymbolKey")
            BadString = BadString.Replace("LSparent_Symbol", "ISNULL(MasterSpecies.MasterSpecies_Symbol,AuxSpecies.AuxSpecies_Symbol)")
            BadString = BadString.Replace("LSparent_DefaultLifeFormGUID", "ISNULL(MasterSpecies.MasterSpecies_DefaultLifeFormGUID,AuxSpecies.AuxSpecies_DefaultLifeFormGUID)")
            BadString = BadString.Replace("LSparent_ScientificName", "ISNULL(MasterSpecies.MasterSpecies_ScientificName, AuxSpecies.AuxSpecies_ScientificName)")
            ' Common name, the life form slots, nativity, lifecycle and preferred name have no
            ' AuxSpecies fallback, so those rows stay null when only AuxSpecies matches.
            BadString = BadString.Replace("LSparent_CommonName", "MasterSpecies.MasterSpecies_CommonName")
            BadString = BadString.Replace("LSParent_ITIS_TSN", "ISNULL(MasterSpecies.MasterSpecies_ITIS_TSN,AuxSpecies.AuxSpecies_ITIS_TSN)")
            BadString = BadString.Replace("LSparent_Genus", "ISNULL(MasterSpecies.MasterSpecies_Genus, AuxSpecies.AuxSpecies_Genus)")
            BadString = BadString.Replace("LSparent_NotBiological", "ISNULL(MasterSpecies.MasterSpecies_NotBiological, AuxSpecies.AuxSpecies_NotBiological)")
            BadString = BadString.Replace("LSparent_Family", "ISNULL(MasterSpecies.MasterSpecies_Family,AuxSpecies.AuxSpecies_Family)")
            BadString = BadString.Replace("LSparent_LifeForm1GUID", "MasterSpecies.MasterSpecies_LifeForm1GUID")
            BadString = BadString.Replace("LSparent_LifeForm2GUID", "MasterSpecies.MasterSpecies_LifeForm2GUID")
            BadString = BadString.Replace("LSparent_LifeForm3GUID", "MasterSpecies.MasterSpecies_LifeForm3GUID")
            BadString = BadString.Replace("LSparent_Nativity", "MasterSpecies.MasterSpecies_Nativity")
            BadString = BadString.Replace("LSparent_Lifecycle", "MasterSpecies.MasterSpecies_Lifecycle")
            BadString = BadString.Replace("LSparent_PreferredName", "MasterSpecies.MasterSpecies_PreferredName")

            BadString = BadString.Replace("LSparent_IsUnlisted", "AuxSpecies.AuxSpecies_IsUnlisted")
            BadString = BadString.Replace("LSparent_IsUnknown", "AuxSpecies.AuxSpecies_IsUnknown")

            Return BadString

        End Function

#End Region


    End Class


End Namespace
