' Stand-in for the Excel interop constants that modReportControler uses (the interop package is not served).
Namespace Microsoft.Office.Interop.Excel

    Public Enum Constants
        xlCenter = -4108
        xlLeft = -4131
        xlRight = -4152
    End Enum

    Public Enum XlPageOrientation
        xlLandscape = 2
    End Enum

End Namespace
