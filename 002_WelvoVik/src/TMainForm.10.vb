Option Strict Off
Option Explicit On

Imports C1.Win.C1FlexGrid

Partial Public Class TMainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>Splice results a page (and an Excel sheet) holds.</summary>
    Private Const MEMORY_PAGE As Integer = 200

    '------------------------------------------------------------
    '   交換実績グリッドの1ページ(200件)を Excel の "Memory<n>" シートに書く
    '
    '    Parameters  : [I] String  pFileName : ブック
    '                : [I] Integer pPage     : ページ(0～)
    '------------------------------------------------------------
    Private Sub SaveMemorySheet(ByVal pFileName As String, ByVal pPage As Integer)
        Dim nFirst As Integer = 3 + MEMORY_PAGE * pPage
        Dim nCount As Integer = Math.Max(0, Math.Min(MEMORY_PAGE, fgrMemory.Cols.Count - nFirst))

        Using grid As New C1FlexGrid
            grid.Rows.Count = fgrMemory.Rows.Count
            grid.Cols.Count = 3 + nCount
            For nRow As Integer = 0 To fgrMemory.Rows.Count - 1
                For nCol As Integer = 0 To 2
                    grid(nRow, nCol) = fgrMemory(nRow, nCol)
                Next
                For nCol As Integer = 0 To nCount - 1
                    grid(nRow, 3 + nCol) = fgrMemory(nRow, nFirst + nCol)
                Next
            Next
            grid.SaveExcel(pFileName, "Memory" & (pPage + 1).ToString, FileFlags.IncludeFixedCells)
        End Using
    End Sub

End Class
