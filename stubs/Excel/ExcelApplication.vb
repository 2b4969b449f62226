' Stub: stands in for Excel automation (CreateObject("Excel.Application"), not to be had here),
' with only the members frmGonder.ExcelInstruction, frmGonder.ExcelInstructionTemp2 and frmSaticilar reach by late binding.
' NPOI (HSSF) reads and writes the .xls file; nothing is shown: Visible and UserControl are
' only kept.
Imports NPOI.HSSF.UserModel
Imports NPOI.SS.UserModel
Imports NPOI.SS.Util

Namespace Excel

    <System.Runtime.InteropServices.ProgId("Excel.Application")>
    Public Class Application
        Public Property Visible As Boolean
        Public Property UserControl As Boolean
        Public ReadOnly Property Workbooks As New Workbooks
    End Class

    Public Class Workbooks
        ' An empty file (frmSaticilar creates one through SaveFileDialog.OpenFile) opens as a
        ' new workbook with one sheet, as Excel does.
        Public Function Open(ByVal Filename As String) As Workbook
            Dim wb As HSSFWorkbook
            If New System.IO.FileInfo(Filename).Length = 0 Then
                wb = New HSSFWorkbook()
                wb.CreateSheet("Sheet1")
            Else
                Using fs As New System.IO.FileStream(Filename, System.IO.FileMode.Open, System.IO.FileAccess.Read)
                    wb = New HSSFWorkbook(fs)
                End Using
            End If
            Return New Workbook(wb, Filename)
        End Function
    End Class

    Public Class Workbook
        Private ReadOnly wb As HSSFWorkbook
        Private ReadOnly yol As String

        Friend Sub New(ByVal pWb As HSSFWorkbook, ByVal pYol As String)
            wb = pWb
            yol = pYol
        End Sub

        ' A name or a 1-based index, as in Excel.
        Public ReadOnly Property Sheets(ByVal Index As Object) As Worksheet
            Get
                Dim sh As ISheet
                If TypeOf Index Is String Then sh = wb.GetSheet(CStr(Index)) Else sh = wb.GetSheetAt(CInt(Index) - 1)
                If sh Is Nothing Then Throw New ArgumentException("Sayfa bulunamadı: " & CStr(Index))
                Return New Worksheet(sh)
            End Get
        End Property

        Public Sub Save()
            Using fs As New System.IO.FileStream(yol, System.IO.FileMode.Create, System.IO.FileAccess.Write)
                wb.Write(fs)
            End Using
        End Sub
    End Class

    Public Class Worksheet
        Private ReadOnly sh As ISheet

        Friend Sub New(ByVal pSh As ISheet)
            sh = pSh
        End Sub

        ' "A3" or "A14:I16"; the corners may come in either order ("A14:I13").
        Public ReadOnly Property Range(ByVal Cell1 As String) As Range
            Get
                Dim p() As String = Cell1.Split(":"c)
                Dim a As New CellReference(p(0)), b As New CellReference(p(p.Length - 1))
                Return New Range(sh, Math.Min(a.Row, b.Row), Math.Min(a.Col, b.Col), Math.Max(a.Row, b.Row), Math.Max(a.Col, b.Col))
            End Get
        End Property

        Public ReadOnly Property Cells(ByVal RowIndex As Integer, ByVal ColumnIndex As Integer) As Range
            Get
                Return New Range(sh, RowIndex - 1, ColumnIndex - 1, RowIndex - 1, ColumnIndex - 1)
            End Get
        End Property

        ' Whole rows, e.g. "11:11".
        Public ReadOnly Property Rows(ByVal RowIndex As String) As Range
            Get
                Dim p() As String = RowIndex.Split(":"c)
                Return New Range(sh, CInt(p(0)) - 1, -1, CInt(p(p.Length - 1)) - 1, -1)
            End Get
        End Property
    End Class

    Public Class Range
        Friend ReadOnly sh As ISheet
        Friend ReadOnly r1, c1, r2, c2 As Integer

        Friend Sub New(ByVal pSh As ISheet, ByVal pR1 As Integer, ByVal pC1 As Integer, ByVal pR2 As Integer, ByVal pC2 As Integer)
            sh = pSh : r1 = pR1 : c1 = pC1 : r2 = pR2 : c2 = pC2
        End Sub

        Friend Function Hucre(ByVal r As Integer, ByVal c As Integer) As ICell
            Dim row As IRow = If(sh.GetRow(r), sh.CreateRow(r))
            Return If(row.GetCell(c), row.CreateCell(c))
        End Function

        ' Text stays text (a leading apostrophe marks text and is not stored); numbers and dates
        ' are stored as such.
        Public WriteOnly Property Value As Object
            Set(ByVal v As Object)
                For r As Integer = r1 To r2
                    For c As Integer = c1 To c2
                        Dim h As ICell = Hucre(r, c)
                        If v Is Nothing OrElse IsDBNull(v) Then
                            h.SetBlank()
                        ElseIf TypeOf v Is String Then
                            Dim s As String = CStr(v)
                            h.SetCellValue(If(s.StartsWith("'"), s.Substring(1), s))
                        ElseIf TypeOf v Is Date Then
                            h.SetCellValue(CDate(v))
                        ElseIf TypeOf v Is Boolean Then
                            h.SetCellValue(CBool(v))
                        Else
                            h.SetCellValue(CDbl(v))
                        End If
                    Next
                Next
            End Set
        End Property

        Public WriteOnly Property RowHeight As Double
            Set(ByVal v As Double)
                For r As Integer = r1 To r2
                    Dim row As IRow = If(sh.GetRow(r), sh.CreateRow(r))
                    row.HeightInPoints = CSng(v)
                Next
            End Set
        End Property

        ' Excel's XlBordersIndex: 5/6 diagonals, 7 left, 8 top, 9 bottom, 10 right,
        ' 11 inside vertical, 12 inside horizontal.
        Public ReadOnly Property Borders(ByVal Index As Integer) As Border
            Get
                Return New Border(Me, Index)
            End Get
        End Property
    End Class

    Public Class Border
        Private ReadOnly rg As Range
        Private ReadOnly kenar As Integer

        Friend Sub New(ByVal pRg As Range, ByVal pKenar As Integer)
            rg = pRg
            kenar = pKenar
        End Sub

        ' XlLineStyle: -4142 none, otherwise a line of the default (thin) weight.
        Public WriteOnly Property LineStyle As Integer
            Set(ByVal v As Integer)
                If kenar = 5 OrElse kenar = 6 Then
                    Capraz(v <> -4142)
                Else
                    Uygula(False, If(v = -4142, BorderStyle.None, BorderStyle.Thin))
                End If
            End Set
        End Property

        ' XlBorderWeight: 1 hairline, 2 thin, -4138 medium, 4 thick.
        Public WriteOnly Property Weight As Integer
            Set(ByVal v As Integer)
                Uygula(False, If(v = 1, BorderStyle.Hair, If(v = -4138, BorderStyle.Medium, If(v = 4, BorderStyle.Thick, BorderStyle.Thin))))
            End Set
        End Property

        ' Excel's ColorIndex n is HSSF palette entry n + 7 (15 grey 25%, 48 grey 40%).
        Public WriteOnly Property ColorIndex As Integer
            Set(ByVal v As Integer)
                Uygula(True, CShort(v + 7))
            End Set
        End Property

        ' Sets the style property of each cell side this edge touches (diagonals have no side).
        Private Sub Uygula(ByVal renk As Boolean, ByVal deger As Object)
            For r As Integer = rg.r1 To rg.r2
                For c As Integer = rg.c1 To rg.c2
                    Dim yanlar As New List(Of String)
                    If (kenar = 7 AndAlso c = rg.c1) OrElse (kenar = 11 AndAlso c > rg.c1) Then yanlar.Add("left")
                    If (kenar = 10 AndAlso c = rg.c2) OrElse (kenar = 11 AndAlso c < rg.c2) Then yanlar.Add("right")
                    If (kenar = 8 AndAlso r = rg.r1) OrElse (kenar = 12 AndAlso r > rg.r1) Then yanlar.Add("top")
                    If (kenar = 9 AndAlso r = rg.r2) OrElse (kenar = 12 AndAlso r < rg.r2) Then yanlar.Add("bottom")
                    For Each y As String In yanlar
                        ' NPOI's names: borderLeft / leftBorderColor.
                        Dim prop As String = If(renk, y & "BorderColor", "border" & Char.ToUpperInvariant(y(0)) & y.Substring(1))
                        CellUtil.SetCellStyleProperty(rg.Hucre(r, c), prop, deger)
                    Next
                Next
            Next
        End Sub

        ' 5 is the down diagonal (backward), 6 the up one (forward).
        Private Sub Capraz(ByVal ciz As Boolean)
            Dim bit As Integer = If(kenar = 5, BorderDiagonal.Backward, BorderDiagonal.Forward)
            For r As Integer = rg.r1 To rg.r2
                For c As Integer = rg.c1 To rg.c2
                    Dim h As ICell = rg.Hucre(r, c)
                    Dim d As Integer = h.CellStyle.BorderDiagonal
                    CellUtil.SetCellStyleProperty(h, CellUtil.BORDER_DIAGONAL, CType(If(ciz, d Or bit, d And Not bit), BorderDiagonal))
                Next
            Next
        End Sub
    End Class

End Namespace
