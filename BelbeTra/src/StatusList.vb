' An owner-drawn control that lists StatusItems. Each property setter, title change and item
' change calls DrawItems, which rebuilds the row rectangles in mRows from the item count, the
' title flag and RowHeight, and then invalidates the control. OnPaint later draws from that saved
' layout: the title band, then for each row the status image, the text and, for a running item
' with a usable range, a progress bar. Because painting reads mRows, what is drawn always follows
' the last DrawItems call, not the item count at paint time. The item collection is given this
' control when it is built.
Imports System.ComponentModel

''' <summary>
''' A list of tasks: a title (the control's Text) over one row for each StatusItem, showing the
''' image for its status, its text and, while it runs, its progress.
''' </summary>
Public Class StatusList
    Inherits Control

    Private ReadOnly mItems As StatusCollection
    Private mShowTitle As Boolean = True
    Private mWaitingImage, mFailedImage, mCompleteImage As Image
    Private mLineColor As Color = SystemColors.ActiveBorder
    Private mImageSize As New Size(16, 16)
    Private mRows As New List(Of Rectangle)

    Public Sub New()
        MyBase.New()
        mItems = New StatusCollection(Me)
        ' Double buffering, together with all painting in WM_PAINT and UserPaint, keeps the whole
        ' drawing in OnPaint without flicker. ResizeRedraw repaints when the size changes.
        SetStyle(ControlStyles.SupportsTransparentBackColor Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.ResizeRedraw Or ControlStyles.UserPaint, True)
    End Sub

    ''' <summary>
    ''' Content makes the designer write code that fills the existing collection item by item, since
    ''' the property itself cannot be assigned.
    ''' </summary>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property Items() As StatusCollection
        Get
            Return mItems
        End Get
    End Property

    Public Property ShowTitle() As Boolean
        Get
            Return mShowTitle
        End Get
        Set(ByVal value As Boolean)
            mShowTitle = value
            DrawItems()
        End Set
    End Property

    Public Property WaitingImage() As Image
        Get
            Return mWaitingImage
        End Get
        Set(ByVal value As Image)
            mWaitingImage = value
            DrawItems()
        End Set
    End Property

    Public Property FailedImage() As Image
        Get
            Return mFailedImage
        End Get
        Set(ByVal value As Image)
            mFailedImage = value
            DrawItems()
        End Set
    End Property

    Public Property CompleteImage() As Image
        Get
            Return mCompleteImage
        End Get
        Set(ByVal value As Image)
            mCompleteImage = value
            DrawItems()
        End Set
    End Property

    Public Property LineColor() As Color
        Get
            Return mLineColor
        End Get
        Set(ByVal value As Color)
            mLineColor = value
            DrawItems()
        End Set
    End Property

    Public Property ImageSize() As Size
        Get
            Return mImageSize
        End Get
        Set(ByVal value As Size)
            mImageSize = value
            DrawItems()
        End Set
    End Property

    Private ReadOnly Property RowHeight() As Integer
        Get
            ' The taller of the image and the font, plus 6 pixels of padding. With 16x16 images
            ' and a font 13 high, every row is 22 high.
            Return Math.Max(mImageSize.Height, Font.Height) + 6
        End Get
    End Property

    ' Lays out the rows, the title first when it is shown, then redraws the list
    Public Sub DrawItems()
        mRows = New List(Of Rectangle)
        ' When the title is shown, row 0 starts one RowHeight down, leaving the band the title is
        ' drawn in. With RowHeight 22, rows start at 22, 44, 66 and so on.
        Dim top As Integer = If(mShowTitle, RowHeight, 0)
        For n As Integer = 0 To mItems.Count - 1
            ' Width is read now, at layout time, and the minus 1 keeps the right edge inside the
            ' client area.
            mRows.Add(New Rectangle(0, top + n * RowHeight, Width - 1, RowHeight))
        Next
        ' Only marks the control for repainting. The drawing itself happens later, in OnPaint.
        Invalidate()
    End Sub

    Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
        MyBase.OnTextChanged(e)
        ' The title is the control's Text, so the layout and title are redone when it changes.
        DrawItems()
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        Dim g As Graphics = e.Graphics
        Using pen As New Pen(mLineColor), brush As New SolidBrush(ForeColor)
            If mShowTitle Then
                ' A bold copy of the control's font, used for the title and disposed straight
                ' after.
                Using titleFont As New Font(Font, FontStyle.Bold)
                    g.DrawString(Text, titleFont, brush, 2, 3)
                End Using
                ' Separator along the bottom pixel of the title band.
                g.DrawLine(pen, 0, RowHeight - 1, Width - 1, RowHeight - 1)
            End If
            ' Taking the smaller count guards against items added since the last DrawItems, which
            ' have no row yet. Such items stay undrawn until the next layout.
            For n As Integer = 0 To Math.Min(mItems.Count, mRows.Count) - 1
                Dim itm As StatusItem = mItems(n)
                Dim row As Rectangle = mRows(n)
                Dim img As Image = StatusImage(itm.Status)
                ' Centres the image vertically. In a 22-high row with a 16-high image it sits 3
                ' pixels below the row top.
                Dim imgTop As Integer = row.Top + (row.Height - mImageSize.Height) \ 2
                ' An unassigned image leaves the slot blank, and the text still starts at the same
                ' place.
                If img IsNot Nothing Then g.DrawImage(img, New Rectangle(4, imgTop, mImageSize.Width, mImageSize.Height))
                ' A 4-pixel left margin, the image width and a 6-pixel gap. With 16-wide images
                ' the text starts at 26.
                Dim textLeft As Integer = mImageSize.Width + 10
                g.DrawString(itm.Text, Font, brush, textLeft, row.Top + (row.Height - Font.Height) \ 2)
                ' Requiring Maximum above Minimum avoids a zero or negative divisor in the fill
                ' width below.
                If itm.Status = StatusItem.CurrentStatus.Running AndAlso itm.Maximum > itm.Minimum Then
                    ' A 3-pixel-high bar ending 4 pixels above the row bottom, running from the
                    ' text's left edge to 4 pixels short of the row's right edge.
                    Dim bar As New Rectangle(textLeft, row.Bottom - 4, row.Width - textLeft - 4, 3)
                    g.DrawRectangle(pen, bar)
                    ' The outline keeps its full width and only the fill shrinks. With a bar 200
                    ' wide, Minimum 0, Maximum 100 and Value 25: 200 * 25 / 100 = 50 pixels
                    ' filled. The division is floating-point and CInt rounds the result.
                    bar.Width = CInt(bar.Width * (itm.Value - itm.Minimum) / (itm.Maximum - itm.Minimum))
                    Using barBrush As New SolidBrush(SystemColors.Highlight)
                        g.FillRectangle(barBrush, bar)
                    End Using
                End If
                ' Separator under each row, on its last pixel, so it does not overlap the next
                ' row.
                g.DrawLine(pen, 0, row.Bottom - 1, row.Right, row.Bottom - 1)
            Next
        End Using
    End Sub

    ' Pending and Waiting items show the waiting image, as does a running item beside its progress
    Private Function StatusImage(ByVal Status As StatusItem.CurrentStatus) As Image
        Select Case Status
            Case StatusItem.CurrentStatus.Failed
                Return mFailedImage
            Case StatusItem.CurrentStatus.Complete
                Return mCompleteImage
            Case Else
                Return mWaitingImage
        End Select
    End Function

End Class
