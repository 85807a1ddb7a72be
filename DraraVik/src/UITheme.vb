' Gives the application's Windows Forms controls a shared flat look. Apply styles a form and every
' control beneath it in one depth-first pass, then hooks ControlAdded on each visited control so
' that controls added later get the same treatment. StyleControl chooses the routine by control
' type. Buttons become flat, and one main button per form gets the accent colour. Grids get
' lighter borders and headers. Tool strips and context menus all share one renderer built on
' ModernColorTable, and links take the accent colours.
Option Strict On
Option Explicit On
Imports System.Drawing
Imports System.Windows.Forms

''' <summary>
''' Palette et fonctions utilitaires pour harmoniser l'apparence de l'application.
''' </summary>
Public Module UITheme

    ''' <summary>
    ''' Shared palette read by the styling routines below and by ModernColorTable; being Public
    ''' ReadOnly, other code can reuse it but cannot change it.
    ''' </summary>
    Public ReadOnly Accent As Color = Color.FromArgb(0, 120, 212),
        AccentHover As Color = Color.FromArgb(16, 110, 190),
        AccentPressed As Color = Color.FromArgb(0, 90, 158),
        Danger As Color = Color.FromArgb(196, 43, 28),
        Surface As Color = Color.White,
        SurfaceAlt As Color = Color.FromArgb(249, 249, 249),
        HeaderBack As Color = Color.FromArgb(245, 245, 245),
        Border As Color = Color.FromArgb(209, 209, 209),
        BorderLight As Color = Color.FromArgb(230, 230, 230),
        HoverBack As Color = Color.FromArgb(243, 243, 243),
        PressedBack As Color = Color.FromArgb(229, 229, 229),
        TextPrimary As Color = Color.FromArgb(32, 32, 32),
        TextSecondary As Color = Color.FromArgb(96, 96, 96),
        Selection As Color = Color.FromArgb(204, 228, 247),
        Disabled As Color = Color.FromArgb(232, 232, 232)

    ''' <summary>
    ''' Upper-case captions that mark a button as primary when its form has no AcceptButton;
    ''' IsPrimary strips ampersands and case before comparing, so "&amp;Save" matches.
    ''' </summary>
    Private ReadOnly PrimaryCaptions() As String = {"OK", "SAVE", "DOWNLOAD", "FINISH"}
    ''' <summary>
    ''' One renderer instance is shared by every tool strip and context menu styled here, so all of
    ''' them draw from the same ModernColorTable.
    ''' </summary>
    Private ReadOnly _renderer As New ToolStripProfessionalRenderer(New ModernColorTable()) With {.RoundedEdges = False}

    ''' <summary>
    ''' Applique récursivement le style aux contrôles du formulaire.
    ''' </summary>
    Public Sub Apply(root As Control)
        If root Is Nothing Then Return
        Dim frm = TryCast(root, Form)
        If frm IsNot Nothing Then ApplyForm(frm)
        ' When root is not itself a form, its containing form is looked up; that can be Nothing
        ' for a control not yet placed on a form, and IsPrimary then falls back to the caption
        ' test.
        ApplyRecursive(root, If(frm, root.FindForm()))
    End Sub

    ''' <summary>
    ''' Définit l'icône et le contour des formulaires.
    ''' </summary>
    Private Sub ApplyForm(frm As Form)
        ' Any failure while reading or extracting the icon is swallowed, so the form simply keeps
        ' the icon it had.
        Try
            ' The executable's icon replaces only an icon whose handle matches the stock Form
            ' icon; a form given its own icon is left alone.
            If frm.ShowIcon AndAlso frm.Icon IsNot Nothing AndAlso IsDefaultIcon(frm.Icon) Then
                Dim ico = Icon.ExtractAssociatedIcon(Application.ExecutablePath)
                If ico IsNot Nothing Then frm.Icon = ico
            End If
        Catch
        End Try

        ' Borderless windows get a one-pixel outline in the Border colour, painted on every Paint
        ' event.
        If frm.FormBorderStyle = FormBorderStyle.None Then
            RemoveHandler frm.Paint, AddressOf OnBorderlessPaint
            AddHandler frm.Paint, AddressOf OnBorderlessPaint
            ' Forces a repaint so the outline appears at once rather than at the next natural
            ' paint.
            frm.Invalidate()
        End If
    End Sub

    Private Sub OnBorderlessPaint(s As Object, e As PaintEventArgs)
        Dim f = DirectCast(s, Form)
        Using p As New Pen(Border)
            ' Width and height are reduced by one so the right and
            ' bottom edges fall inside the client area, e.g. a
            ' 300x200 client draws from (0,0) to (299,199).
            e.Graphics.DrawRectangle(p, 0, 0, f.ClientSize.Width - 1, f.ClientSize.Height - 1)
        End Using
    End Sub

    ''' <summary>
    ''' Cached handle of the stock Form icon; zero means it has not been read yet.
    ''' </summary>
    Private _defaultIconHandle As IntPtr = IntPtr.Zero

    Private Function IsDefaultIcon(ico As Icon) As Boolean
        ' On first use, a throwaway Form is created and disposed only to read the handle of its
        ' default icon; later calls reuse the cached value.
        If _defaultIconHandle = IntPtr.Zero Then
            Using frm As New Form()
                _defaultIconHandle = frm.Icon.Handle
            End Using
        End If
        Return ico.Handle = _defaultIconHandle
    End Function

    ''' <summary>
    ''' Styles the control before its children, then subscribes to ControlAdded so later additions
    ''' are styled too.
    ''' </summary>
    Private Sub ApplyRecursive(c As Control, frm As Form)
        StyleControl(c, frm)
        For Each child As Control In c.Controls
            ApplyRecursive(child, frm)
        Next
        ' Removing before adding keeps one subscription per control even when Apply runs again
        ' over the same tree; RemoveHandler on a handler that is not attached does nothing.
        RemoveHandler c.ControlAdded, AddressOf OnControlAdded
        AddHandler c.ControlAdded, AddressOf OnControlAdded
    End Sub

    Private Sub OnControlAdded(sender As Object, e As ControlEventArgs)
        ' The added control and all its children are styled, with the form found from the
        ' control's current parent chain.
        ApplyRecursive(e.Control, e.Control.FindForm())
    End Sub

    Private Sub StyleControl(c As Control, frm As Form)
        ' A control's context menu is not in its Controls collection, so it is styled here
        ' explicitly.
        If c.ContextMenuStrip IsNot Nothing Then
            StyleToolStrip(c.ContextMenuStrip)
            ' Menu image sizes above 20 pixels are reset to 16x16, e.g. 24x24 becomes 16x16 while
            ' 20x20 is kept.
            If c.ContextMenuStrip.ImageScalingSize.Height > 20 Then
                c.ContextMenuStrip.ImageScalingSize = New Size(16, 16)
            End If
        End If

        ' Only the first matching type is styled; other control types are left unchanged apart
        ' from their context menu.
        If TypeOf c Is Button Then
            StyleButton(CType(c, Button), frm)
        ElseIf TypeOf c Is DataGridView Then
            StyleGrid(CType(c, DataGridView))
        ElseIf TypeOf c Is ToolStrip Then
            StyleToolStrip(CType(c, ToolStrip))
        ElseIf TypeOf c Is LinkLabel Then
            Dim l = CType(c, LinkLabel)
            l.LinkColor = Accent
            l.ActiveLinkColor = AccentPressed
            l.VisitedLinkColor = Accent
            l.LinkBehavior = LinkBehavior.HoverUnderline
        End If
    End Sub

    ''' <summary>
    ''' Applique le style bleu uniquement au bouton principal.
    ''' </summary>
    Private Sub StyleButton(b As Button, frm As Form)
        ' A Tag of "NoTheme" opts a button out entirely, leaving its style and cursor untouched.
        If b.Tag IsNot Nothing AndAlso b.Tag.ToString() = "NoTheme" Then Return
        b.FlatStyle = FlatStyle.Flat
        b.Cursor = Cursors.Hand

        ' A button that was given its own background colour keeps it and loses its border; hover
        ' and press colours are derived by darkening that colour by 0.05 and 0.15, so a button set
        ' to Danger stays red but darkens on hover. Colours from an earlier pass do not count.
        If Not b.UseVisualStyleBackColor AndAlso b.BackColor <> SystemColors.Control AndAlso b.BackColor <> Color.Transparent _
            AndAlso Not (b.BackColor = Surface AndAlso b.FlatAppearance.BorderSize = 1 AndAlso b.FlatAppearance.BorderColor = Border) _
            AndAlso Not (IsPrimary(b, frm) AndAlso (b.BackColor = Accent OrElse b.BackColor = Disabled)) Then
            Dim baseColor As Color = b.BackColor
            b.FlatAppearance.BorderSize = 0
            b.FlatAppearance.MouseOverBackColor = ControlPaint.Dark(baseColor, 0.05F)
            b.FlatAppearance.MouseDownBackColor = ControlPaint.Dark(baseColor, 0.15F)
            Return
        End If

        ' Primary buttons get accent colours; every other button gets a white face with a grey
        ' one-pixel border and grey hover and press colours.
        If IsPrimary(b, frm) Then
            ' The "Primary" marker is written only when Tag is empty, so a primary button that
            ' already carries another Tag keeps it.
            b.Tag = If(b.Tag, "Primary") ' marqueur
            SetPrimaryColours(b)
            ' Colours are recomputed whenever Enabled changes, switching between accent and
            ' disabled grey.
            RemoveHandler b.EnabledChanged, AddressOf OnPrimaryEnabledChanged
            AddHandler b.EnabledChanged, AddressOf OnPrimaryEnabledChanged
        Else
            b.UseVisualStyleBackColor = False
            b.BackColor = Surface
            b.ForeColor = TextPrimary
            b.FlatAppearance.BorderSize = 1
            b.FlatAppearance.BorderColor = Border
            b.FlatAppearance.MouseOverBackColor = HoverBack
            b.FlatAppearance.MouseDownBackColor = PressedBack
        End If
    End Sub

    Private Sub OnPrimaryEnabledChanged(sender As Object, e As EventArgs)
        SetPrimaryColours(CType(sender, Button))
    End Sub

    Private Function IsPrimary(b As Button, frm As Form) As Boolean
        ' Checks in order: explicit "Primary" tag, then being the form's AcceptButton.
        If b.Tag IsNot Nothing AndAlso b.Tag.ToString() = "Primary" Then Return True
        If frm IsNot Nothing AndAlso frm.AcceptButton Is b Then Return True
        ' When the form names a different AcceptButton, the caption is never consulted, so an "OK"
        ' button beside another accept button stays secondary.
        If frm IsNot Nothing AndAlso frm.AcceptButton IsNot Nothing Then Return False

        ' Ampersands and surrounding spaces are removed and the text upper-cased, e.g. " &Download
        ' " becomes "DOWNLOAD", which matches; "Save as" becomes "SAVE AS", which does not.
        Dim cap = b.Text.Replace("&", "").Trim().ToUpperInvariant()
        Return Array.IndexOf(PrimaryCaptions, cap) >= 0
    End Function

    Private Sub SetPrimaryColours(b As Button)
        b.UseVisualStyleBackColor = False
        ' Enabled buttons use the accent set with no border; disabled ones switch to the Disabled
        ' grey with a one-pixel border.
        If b.Enabled Then
            b.BackColor = Accent
            b.ForeColor = Color.White
            b.FlatAppearance.BorderSize = 0
            b.FlatAppearance.MouseOverBackColor = AccentHover
            b.FlatAppearance.MouseDownBackColor = AccentPressed
        Else
            b.BackColor = Disabled
            b.FlatAppearance.BorderSize = 1
            b.FlatAppearance.BorderColor = Border
        End If
    End Sub

    Private Sub StyleGrid(g As DataGridView)
        g.BackgroundColor = Surface
        g.GridColor = BorderLight
        ' Only the 3D border and the full cell grid are replaced; grids set to other styles keep
        ' them.
        If g.BorderStyle = BorderStyle.Fixed3D Then g.BorderStyle = BorderStyle.FixedSingle
        If g.CellBorderStyle = DataGridViewCellBorderStyle.Single Then g.CellBorderStyle = DataGridViewCellBorderStyle.SingleHorizontal

        ' Header visual styles are disabled so the custom header colours below are actually
        ' painted.
        g.EnableHeadersVisualStyles = False
        g.ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.Single

        With g.ColumnHeadersDefaultCellStyle
            .BackColor = HeaderBack
            .ForeColor = TextSecondary
            ' Header selection colours equal the normal ones, so headers do not change colour when
            ' a column is selected.
            .SelectionBackColor = HeaderBack
            .SelectionForeColor = TextSecondary
            ' A new bold font is built from the grid's own family and size each time the grid is
            ' styled.
            .Font = New Font(g.Font.FontFamily, g.Font.Size, FontStyle.Bold)
            .Padding = New Padding(6, 8, 6, 8)
        End With

        ' Auto-sized headers are left alone; otherwise resizing is locked and the height raised to
        ' at least 34, e.g. 23 becomes 34 while 40 is kept.
        If g.ColumnHeadersHeightSizeMode <> DataGridViewColumnHeadersHeightSizeMode.AutoSize Then
            g.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
            g.ColumnHeadersHeight = Math.Max(g.ColumnHeadersHeight, 34)
        End If

        g.RowHeadersBorderStyle = DataGridViewHeaderBorderStyle.Single
        With g.RowHeadersDefaultCellStyle
            .BackColor = HeaderBack
            .SelectionBackColor = Selection
        End With

        With g.DefaultCellStyle
            .SelectionBackColor = Selection
            .SelectionForeColor = TextPrimary
            ' Only an unset or default text colour is replaced, so a colour chosen for the grid is
            ' kept.
            If .ForeColor = Color.Empty OrElse .ForeColor = SystemColors.ControlText Then
                .ForeColor = TextPrimary
            End If
        End With

        ' Only light-grey alternating backgrounds are swapped for SurfaceAlt; any other
        ' alternating colour is preserved.
        Dim alt = g.AlternatingRowsDefaultCellStyle.BackColor
        If alt = Color.WhiteSmoke OrElse alt = Color.Gainsboro OrElse alt = Color.LightGray Then
            g.AlternatingRowsDefaultCellStyle.BackColor = SurfaceAlt
        End If
        g.AlternatingRowsDefaultCellStyle.SelectionBackColor = Selection
        g.AlternatingRowsDefaultCellStyle.SelectionForeColor = TextPrimary
        ' New rows are at least 24 pixels tall; taller templates are kept.
        g.RowTemplate.Height = Math.Max(g.RowTemplate.Height, 24)
    End Sub

    Private Sub StyleToolStrip(ts As ToolStrip)
        ' Manager render mode together with the shared renderer makes the strip draw from
        ' ModernColorTable.
        ts.RenderMode = ToolStripRenderMode.ManagerRenderMode
        ts.Renderer = _renderer
    End Sub

    ''' <summary>
    ''' Colour table that flattens tool strips and menus: each begin, middle and end gradient
    ''' returns one colour, so surfaces are plain white, status strips are header grey, and hover
    ''' and checked states use the Selection blue.
    ''' </summary>
    Private Class ModernColorTable
        Inherits ProfessionalColorTable

        Public Sub New()
            ' Colours not overridden below come from the visual-style palette rather than plain
            ' system colours.
            UseSystemColors = False
        End Sub
        Public Overrides ReadOnly Property ToolStripGradientBegin As Color
            Get
                Return Color.White
            End Get
        End Property
        Public Overrides ReadOnly Property ToolStripGradientMiddle As Color
            Get
                Return Color.White
            End Get
        End Property
        Public Overrides ReadOnly Property ToolStripGradientEnd As Color
            Get
                Return Color.White
            End Get
        End Property
        Public Overrides ReadOnly Property ToolStripBorder As Color
            Get
                Return BorderLight
            End Get
        End Property
        Public Overrides ReadOnly Property MenuStripGradientBegin As Color
            Get
                Return Color.White
            End Get
        End Property
        Public Overrides ReadOnly Property MenuStripGradientEnd As Color
            Get
                Return Color.White
            End Get
        End Property
        ''' <summary>
        ''' Status strips take the header grey instead of white, matching grid headers.
        ''' </summary>
        Public Overrides ReadOnly Property StatusStripGradientBegin As Color
            Get
                Return HeaderBack
            End Get
        End Property
        Public Overrides ReadOnly Property StatusStripGradientEnd As Color
            Get
                Return HeaderBack
            End Get
        End Property
        Public Overrides ReadOnly Property ToolStripContentPanelGradientBegin As Color
            Get
                Return Color.White
            End Get
        End Property
        Public Overrides ReadOnly Property ToolStripContentPanelGradientEnd As Color
            Get
                Return Color.White
            End Get
        End Property
        Public Overrides ReadOnly Property GripDark As Color
            Get
                Return Border
            End Get
        End Property
        Public Overrides ReadOnly Property GripLight As Color
            Get
                Return Color.White
            End Get
        End Property
        Public Overrides ReadOnly Property SeparatorDark As Color
            Get
                Return BorderLight
            End Get
        End Property
        Public Overrides ReadOnly Property SeparatorLight As Color
            Get
                Return Color.White
            End Get
        End Property
        Public Overrides ReadOnly Property ToolStripDropDownBackground As Color
            Get
                Return Color.White
            End Get
        End Property
        Public Overrides ReadOnly Property ImageMarginGradientBegin As Color
            Get
                Return Color.White
            End Get
        End Property
        Public Overrides ReadOnly Property ImageMarginGradientMiddle As Color
            Get
                Return Color.White
            End Get
        End Property
        Public Overrides ReadOnly Property ImageMarginGradientEnd As Color
            Get
                Return Color.White
            End Get
        End Property
        Public Overrides ReadOnly Property MenuBorder As Color
            Get
                Return Border
            End Get
        End Property
        Public Overrides ReadOnly Property MenuItemSelected As Color
            Get
                Return Selection
            End Get
        End Property
        Public Overrides ReadOnly Property MenuItemBorder As Color
            Get
                Return Selection
            End Get
        End Property
        Public Overrides ReadOnly Property MenuItemSelectedGradientBegin As Color
            Get
                Return Selection
            End Get
        End Property
        Public Overrides ReadOnly Property MenuItemSelectedGradientEnd As Color
            Get
                Return Selection
            End Get
        End Property
        ''' <summary>
        ''' An opened top-level menu item is shown in the neutral hover grey rather than the
        ''' Selection blue.
        ''' </summary>
        Public Overrides ReadOnly Property MenuItemPressedGradientBegin As Color
            Get
                Return HoverBack
            End Get
        End Property
        Public Overrides ReadOnly Property MenuItemPressedGradientMiddle As Color
            Get
                Return HoverBack
            End Get
        End Property
        Public Overrides ReadOnly Property MenuItemPressedGradientEnd As Color
            Get
                Return HoverBack
            End Get
        End Property
        Public Overrides ReadOnly Property ButtonSelectedHighlight As Color
            Get
                Return Selection
            End Get
        End Property
        Public Overrides ReadOnly Property ButtonSelectedHighlightBorder As Color
            Get
                Return Selection
            End Get
        End Property
        Public Overrides ReadOnly Property ButtonSelectedBorder As Color
            Get
                Return Selection
            End Get
        End Property
        Public Overrides ReadOnly Property ButtonSelectedGradientBegin As Color
            Get
                Return Selection
            End Get
        End Property
        Public Overrides ReadOnly Property ButtonSelectedGradientMiddle As Color
            Get
                Return Selection
            End Get
        End Property
        Public Overrides ReadOnly Property ButtonSelectedGradientEnd As Color
            Get
                Return Selection
            End Get
        End Property
        ''' <summary>
        ''' A pressed tool strip button gets an accent border around a fixed light-blue fill that is
        ''' slightly deeper than Selection.
        ''' </summary>
        Public Overrides ReadOnly Property ButtonPressedBorder As Color
            Get
                Return Accent
            End Get
        End Property
        Public Overrides ReadOnly Property ButtonPressedGradientBegin As Color
            Get
                Return Color.FromArgb(179, 215, 243)
            End Get
        End Property
        Public Overrides ReadOnly Property ButtonPressedGradientMiddle As Color
            Get
                Return Color.FromArgb(179, 215, 243)
            End Get
        End Property
        Public Overrides ReadOnly Property ButtonPressedGradientEnd As Color
            Get
                Return Color.FromArgb(179, 215, 243)
            End Get
        End Property
        Public Overrides ReadOnly Property ButtonCheckedGradientBegin As Color
            Get
                Return Selection
            End Get
        End Property
        Public Overrides ReadOnly Property ButtonCheckedGradientMiddle As Color
            Get
                Return Selection
            End Get
        End Property
        Public Overrides ReadOnly Property ButtonCheckedGradientEnd As Color
            Get
                Return Selection
            End Get
        End Property
        Public Overrides ReadOnly Property CheckBackground As Color
            Get
                Return Selection
            End Get
        End Property
        Public Overrides ReadOnly Property CheckSelectedBackground As Color
            Get
                Return Selection
            End Get
        End Property
        Public Overrides ReadOnly Property CheckPressedBackground As Color
            Get
                Return Selection
            End Get
        End Property
    End Class
End Module
