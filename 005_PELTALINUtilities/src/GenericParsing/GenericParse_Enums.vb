' Declares two enumerations in one namespace: how fields are laid out, and which stage a parser is
' in.
Namespace GenericParsing
Public Enum FieldType
    Delimited
    FixedWidth
End Enum
End Namespace

Namespace GenericParsing
Public Enum ParserState
    NoDataSource
    Ready
    Parsing
    Finished
End Enum
End Namespace
