' Provides a white, double-buffered panel that repaints on resize and draws a light grey one-pixel
' outline.
Imports System.Drawing
Imports System.Windows.Forms

Public Class ctrlCard
    Inherits Panel
    Public Sub New()
        SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
        BackColor = Color.White
    End Sub
    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        MyBase.OnPaint(e)
        Using p As New Pen(Color.FromArgb(222, 222, 222))
            ' Subtracting one keeps the right and bottom edges inside the client area.
            e.Graphics.DrawRectangle(p, 0, 0, Width - 1, Height - 1)
        End Using
    End Sub
End Class
