''' <summary>
''' The document the envelope and label reports print; the forms and reports use it only through
''' PrintDocument's members.
''' </summary>
Public Class ReportDocument
    Inherits System.Drawing.Printing.PrintDocument
End Class
