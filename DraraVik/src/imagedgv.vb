' Draws the image in Img behind the cell area of a DataGridView and keeps it scaled to that area
' on every resize. A click toggles a cell between red and transparent, so the image shows through
' unmarked cells.
Imports System.Windows.Forms
Imports System.Drawing

Public Class imagedgv
    Inherits DataGridView
    Public Property Img() As Image
    Private sourceImg As Image
    Private scaledImg As Image
    Public Sub New()
        SetStyle(ControlStyles.OptimizedDoubleBuffer, True)
    End Sub
    Protected Overrides Sub OnSizeChanged(ByVal e As EventArgs)
        MyBase.OnSizeChanged(e)
        ' Needs Img set before the first resize; the new bitmap covers the grid minus its headers,
        ' so 500 by 300 with 41-pixel row headers and 23-pixel column headers gives 459 by 277.
        If Img IsNot scaledImg Then sourceImg = Img
        Dim oldScaled As Image = scaledImg
        scaledImg = New Bitmap(sourceImg, Width - RowHeadersWidth, Height - ColumnHeadersHeight)
        Img = scaledImg
        If oldScaled IsNot Nothing Then oldScaled.Dispose()
    End Sub
    Protected Overrides Sub PaintBackground(ByVal graphics As Graphics, ByVal clipBounds As Rectangle, ByVal gridBounds As Rectangle)
        MyBase.PaintBackground(graphics, clipBounds, gridBounds)
        graphics.DrawImage(Img, New Point(RowHeadersWidth, ColumnHeadersHeight))
    End Sub

    Protected Overrides Sub OnCellPainting(ByVal e As DataGridViewCellPaintingEventArgs)

        MyBase.OnCellPainting(e)

        ' Index -1 means a header cell, which is left alone; every data cell that is not red is
        ' forced transparent on each paint.
        If e.ColumnIndex > -1 AndAlso e.RowIndex > -1 Then
            If Me(e.ColumnIndex, e.RowIndex).Style.BackColor <> Color.Red Then
                Me(e.ColumnIndex, e.RowIndex).Style.BackColor = Color.Transparent
            Else
                Me(e.ColumnIndex, e.RowIndex).Style.BackColor = Color.Red
            End If
        End If
    End Sub
    Protected Overrides Sub OnMouseClick(ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim hti As HitTestInfo = HitTest(e.X, e.Y)
        If hti.Type = DataGridViewHitTestType.Cell Then
            Dim gridCell As DataGridViewCell = Me(hti.ColumnIndex, hti.RowIndex)
            ' SelectionBackColor changes with BackColor so a selected cell still shows its mark;
            ' the base call runs afterwards so MouseClick handlers see the new color.
            If gridCell.Style.BackColor = Color.Red Then
                gridCell.Style.BackColor = Color.Transparent
                gridCell.Style.SelectionBackColor = Color.Transparent
            Else
                gridCell.Style.BackColor = Color.Red
                gridCell.Style.SelectionBackColor = Color.Red
            End If
        End If
        MyBase.OnMouseClick(e)
    End Sub
End Class
