Namespace My.Resources
    ''' <summary>
    ''' The images of this library, embedded beside the code. Lock.png (the padlock on the button of
    ''' a code box whose list limits the value) is a blank placeholder.
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Friend ReadOnly Property Lock() As System.Drawing.Bitmap
            Get
                Using stream As IO.Stream = GetType(Resources).Assembly.GetManifestResourceStream("PELTALIN.ClassLibrary.Lock.png"), _
                      image As System.Drawing.Image = System.Drawing.Image.FromStream(stream)
                    Return New System.Drawing.Bitmap(image)
                End Using
            End Get
        End Property

    End Module
End Namespace
