Imports Microsoft.Office.Interop

Public Class ExcelWrapper

    ''' <summary>
    ''' The cell at the given column and row of the sheet, both counted from 1.
    ''' </summary>
    Public Shared Function GetRange(ByVal column As Long, ByVal row As Long, ByVal sheet As Excel.Worksheet) As Excel.Range
        Return CType(sheet.Cells(row, column), Excel.Range)
    End Function

End Class
