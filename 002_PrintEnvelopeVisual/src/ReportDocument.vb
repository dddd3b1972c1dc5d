Imports System.Drawing.Printing
''' <summary>
''' The print document that the report classes (C_ReportObalky, C_ReportLabels) draw their pages on.
''' </summary>
Public Class ReportDocument
    Inherits PrintDocument
End Class
