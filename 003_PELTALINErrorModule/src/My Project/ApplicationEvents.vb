Namespace My
    ''' <summary>
    ''' The messages that frame a logged error or warning, and the version written into each entry.
    ''' </summary>
    Partial Friend Class MyApplication
        Public ReadOnly Property gbl_DefaultErrorBeginningMessage As String
            Get
                ' The message is rebuilt on each read from the assembly's product name, so a
                ' product named X gives "An error has occurred in X."
                Return "An error has occurred in " & Info.ProductName & "."
            End Get
        End Property

        ''' <summary>
        ''' Unlike the beginning message, this text is fixed and does not name the product.
        ''' </summary>
        Public ReadOnly Property gbl_DefaultErrorEndingMessage As String
            Get
                Return "The error has been written to the error log."
            End Get
        End Property

        Public ReadOnly Property gbl_DefaultWarningBeginningMessage As String
            Get
                ' The trailing space lets the warning text be appended directly after the prefix.
                Return "WARNING: "
            End Get
        End Property

        Public ReadOnly Property gbl_DefaultWarningEndingMessage As String
            Get
                Return "The warning has been written to the error log."
            End Get
        End Property

        Public ReadOnly Property gbl_ApplicationVersion As String
            Get
                Return Info.Version.ToString()
            End Get
        End Property
    End Class
End Namespace
