' The choices of a statistics report, as Analysis_Builder hands them to AnalysisReportDisplay.
Namespace ReportOptions

    ''' <summary>Report: shown in the report window; CSV: written to the chosen file.</summary>
    Public Enum OutputType
        Report
        CSV
    End Enum

    Public Enum ReportType
        DescriptiveStatistics
        StatisticalAnalysis
    End Enum

    Public Enum AnalysisType
        Parametric
        NonParametric
    End Enum

    ''' <summary>Number of decimal places in the report.</summary>
    Public Enum ReportDecimalPrecision
        Zero
        One
        Two
    End Enum

End Namespace
