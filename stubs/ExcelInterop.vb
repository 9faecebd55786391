' Stand-in for Microsoft.Office.Interop.Excel: Excel is a host program, and there is no COM here.
Namespace Microsoft.Office.Interop.Excel
    Public Class Range
    End Class
End Namespace
