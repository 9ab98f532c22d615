Namespace WinControls.Analysis
    Partial Public Class Analysis_Builder

        ''' <summary>
        ''' Fills _VariantHT, the habitat types offered for each FVS variant of _Variants as
        ''' "code - name" entries (the FVS export writes the code as PV_Code). The program's sources
        ''' hold no habitat-type list for any variant, so each variant gets an empty list and the
        ''' habitat type is entered as text.
        ''' </summary>
        Private Sub LoadFVSVariantHabitatTypeDictionary()
            For Each variantName As String In _Variants
                If Not _VariantHT.ContainsKey(variantName) Then _VariantHT.Add(variantName, New List(Of String))
            Next
        End Sub

    End Class
End Namespace
