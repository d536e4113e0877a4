' A TabControl subclass that draws its own tab strip down the left side, with gradient-filled
' items, optional per-tab images and a white triangular pointer on the selected tab. Colour, font
' and brush properties store values in private fields, which OnPaint reads on every repaint, and
' most setters force an immediate repaint. OnPaint renders the whole control into an offscreen
' bitmap and copies it to the screen in one call. GetImage maps tab indexes 0 to 10 onto the
' Image01 to Image11 properties, so only the first eleven tabs can show an image.
Imports System.Drawing.Drawing2D
Imports System.ComponentModel
Imports System.Drawing

Public Class myTabcontrol
    Inherits TabControl

    Sub New()
        ' UserPaint hands all drawing to OnPaint, and AllPaintingInWmPaint skips the separate
        ' background erase, so the custom bitmap is the only thing drawn.
        Me.SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint Or ControlStyles.DoubleBuffer Or ControlStyles.ResizeRedraw, True)
        Me.DoubleBuffered = True
        ' Fixed size mode makes every tab exactly ItemSize, which OnPaint relies on when it
        ' positions the strip edge and the pointer triangle.
        Me.SizeMode = TabSizeMode.Fixed
        ' With tabs on the left, OnPaint treats ItemSize.Height (136) as the horizontal width of
        ' the strip and ItemSize.Width (44) as the vertical height of each tab.
        Me.ItemSize = New Size(44, 136)
    End Sub

    Protected Overrides Sub CreateHandle()
        MyBase.CreateHandle()
        ' The left alignment is applied after the base handle exists, and again each time a handle
        ' is created.
        Me.Alignment = TabAlignment.Left
    End Sub

    ''' <summary>
    ''' The caller owns the returned Pen and must dispose it.
    ''' </summary>
    Function ToPen(ByVal color As Color) As Pen
        Return New Pen(color)
    End Function

    ''' <summary>
    ''' The caller owns the returned SolidBrush and must dispose it.
    ''' </summary>
    Function ToBrush(ByVal color As Color) As Brush
        Return New SolidBrush(color)
    End Function

    ''' <summary>
    ''' Colour of the pen OnPaint uses for the page outline and for the separator on the right edge
    ''' of each unselected tab.
    ''' </summary>
    Private _tabbordercolor As Color = SystemColors.Control
    Private _itemsbordercolor As Color = SystemColors.Control
    Private _itembackcolor As Color = SystemColors.Control
    Private _itemsbackcolor As Color = SystemColors.Control
    ''' <summary>
    ''' The control owns these brushes for its lifetime; the SelectedItemBrush and ItemBrush setters
    ''' dispose the old brush before replacing it.
    ''' </summary>
    Private _sel_item_brush As SolidBrush = New SolidBrush(Color.Black)
    ''' <summary>
    ''' This captures the control's Font at construction, so a later change to Font does not reach
    ''' the tab text unless this property is set too.
    ''' </summary>
    Private _sel_item_font As Font = Me.Font
    Private _item_brush As SolidBrush = New SolidBrush(Color.Black)
    Private _item_font As Font = Me.Font
    Private _sel_item_bordercol As Color = SystemColors.Control
    Private _itemblcol1 As Color = SystemColors.ButtonHighlight
    Private _itemblcol2 As Color = SystemColors.ButtonFace
    Private _itemblcol3 As Color = SystemColors.ButtonHighlight
    ''' <summary>
    ''' Angle in degrees passed to LinearGradientBrush; 90 runs the blend from the top of a tab to
    ''' its bottom.
    ''' </summary>
    Private _ItemBlendangle As Single = 90.0F
    Private _sel_itemblcol1 As Color = SystemColors.ButtonHighlight
    Private _sel_itemblcol2 As Color = SystemColors.ButtonFace
    Private _sel_itemblcol3 As Color = SystemColors.ButtonHighlight
    Private _SelectedItemBlendangle As Single = 90.0F
    ''' <summary>
    ''' Per-tab images, looked up by position through GetImage.
    ''' </summary>
    Private _Image01 As Image
    Private _Image02 As Image
    Private _Image03 As Image
    Private _Image04 As Image
    Private _Image05 As Image
    Private _Image06 As Image
    Private _Image07 As Image
    Private _Image08 As Image
    Private _Image09 As Image
    Private _Image10 As Image
    Private _Image11 As Image

    ''' <summary>
    ''' Painting goes to a bitmap the size of the control and is copied once at the end, so a frame
    ''' never appears half drawn; every GDI object created here is disposed after that copy.
    ''' </summary>
    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        Dim bmp As New Bitmap(Me.Width, Me.Height)
        Dim g As Graphics = Graphics.FromImage(bmp)
        Dim borderpen As New Pen(_tabbordercolor)
        Dim selborderpen As New Pen(_sel_item_bordercol)
        Dim itemsbackbrush As New SolidBrush(_itemsbackcolor)
        Dim textformat As New StringFormat() With {.Alignment = StringAlignment.Near, .LineAlignment = StringAlignment.Center}
        ' SelectedTab is Nothing when there are no pages, and the exception is swallowed so the
        ' empty strip still paints.
        Try
            Me.SelectedTab.BackColor = Color.White
        Catch
        End Try
        g.Clear(Color.White)
        ' With the default ItemSize this fills x = 0 to 139 (width 140) over the full height,
        ' behind all tabs.
        g.FillRectangle(itemsbackbrush, New Rectangle(0, 0, ItemSize.Height + 4, Me.Height))
        ' These four lines outline the page area: right edge, top from x = 137, bottom from x =
        ' 139, and the page's left edge at x = 139.
        g.DrawLine(borderpen, New Point(Me.Width - 1, 0), New Point(Me.Width - 1, Me.Height - 1))
        g.DrawLine(borderpen, New Point(ItemSize.Height + 1, 0), New Point(Me.Width - 1, 0))
        g.DrawLine(borderpen, New Point(ItemSize.Height + 3, Me.Height - 1), New Point(Me.Width - 1, Me.Height - 1))
        g.DrawLine(borderpen, New Point(ItemSize.Height + 3, 0), New Point(ItemSize.Height + 3, Me.Height - 1))

        ' When there are no tabs the loop does not run and only the strip and the outline are
        ' drawn.
        For i = 0 To TabCount - 1
            Dim rec As Rectangle
            If (i = SelectedIndex) Then
                ' The selected rectangle is shifted 2 pixels up and left and widened by 3. Its
                ' height shrinks by 1 where unselected tabs grow by 1. For example, a tab rect at
                ' (2, 46, 136, 44) gives (0, 44, 139, 43).
                rec = New Rectangle(New Point(GetTabRect(i).Location.X - 2, GetTabRect(i).Location.Y - 2), New Size(GetTabRect(i).Width + 3, GetTabRect(i).Height - 1))
                Dim cblend As New ColorBlend()
                cblend.Colors = New Color() {_sel_itemblcol1, _sel_itemblcol2, _sel_itemblcol3}
                cblend.Positions = New Single() {0.0F, 0.5F, 1.0F}
                ' The two black colours are placeholders; InterpolationColors replaces them with
                ' the three-stop blend, so colour 1 sits at the start, colour 2 at the middle and
                ' colour 3 at the end along the angle.
                Dim lgbrush As New LinearGradientBrush(rec, Color.Black, Color.Black, SelectedItemBlendangle)
                lgbrush.InterpolationColors = cblend
                g.FillRectangle(lgbrush, rec)
                lgbrush.Dispose()
                g.DrawRectangle(selborderpen, rec)
                ' This setting stays on g, so every tab drawn after the selected one is also
                ' antialiased.
                g.SmoothingMode = SmoothingMode.HighQuality
                Dim points(2) As Point
                ' VB's "/" is floating division, and each Point coordinate is rounded to an
                ' integer. For a tab at Y = 0 the points are (131, 20), (140, 13) and (140, 27): a
                ' tip pointing left and a base that crosses the page border at x = 139.
                points(0) = New Point(ItemSize.Height - 5, GetTabRect(i).Location.Y + (ItemSize.Width / 2) - 2)
                points(1) = New Point(ItemSize.Height + 4, GetTabRect(i).Location.Y + (ItemSize.Width / 3) - 2)
                points(2) = New Point(ItemSize.Height + 4, GetTabRect(i).Location.Y + ((ItemSize.Width / 3) * 2) - 2)
                ' White matches the page background set above, so the triangle reads as a notch
                ' joining the tab to the page.
                g.FillPolygon(Brushes.White, points)
                g.DrawPolygon(selborderpen, points)
                ' If looking up the image or the page text fails, the catch falls back to drawing
                ' the text alone.
                Try
                    If (GetImage(i) IsNot Nothing) Then
                        g.InterpolationMode = InterpolationMode.Bicubic
                        ' Drawing at a Point, with no target size, lets GDI+ size the image from
                        ' its own dimensions, 4 px in from the tab and 10 px down.
                        g.DrawImage(GetImage(i), New Point(rec.Location.X + 4, rec.Location.Y + 10))
                        ' The rectangle moves 20 px right, and the four leading spaces push the
                        ' text further so it clears the image.
                        rec.X = rec.X + 20
                        g.DrawString("    " & TabPages(i).Text, _sel_item_font, _sel_item_brush, rec, textformat)
                    Else
                        ' Text-only tabs get the same 20 px shift, so their labels line up with
                        ' the labelled tabs that have images.
                        rec.X = rec.X + 20
                        g.DrawString(TabPages(i).Text, _sel_item_font, _sel_item_brush, rec, textformat)
                    End If
                Catch ex As Exception
                    rec.X = rec.X + 20
                    g.DrawString(TabPages(i).Text, _sel_item_font, _sel_item_brush, rec, textformat)
                End Try

            Else
                rec = New Rectangle(New Point(GetTabRect(i).Location.X - 2, GetTabRect(i).Location.Y - 2), New Size(GetTabRect(i).Width + 3, GetTabRect(i).Height + 1))
                Dim cblend As New ColorBlend()
                cblend.Colors = New Color() {_itemblcol1, _itemblcol2, _itemblcol3}
                cblend.Positions = New Single() {0.0F, 0.5F, 1.0F}
                Dim lgbrush As New LinearGradientBrush(rec, Color.Black, Color.Black, ItemBlendangle)
                lgbrush.InterpolationColors = cblend
                g.FillRectangle(lgbrush, rec)
                lgbrush.Dispose()
                ' Unselected tabs get only a right-hand border line, which separates them from the
                ' page.
                g.DrawLine(borderpen, New Point(rec.Right, rec.Top), New Point(rec.Right, rec.Bottom))
                Try
                    If (GetImage(i) IsNot Nothing) Then
                        g.InterpolationMode = InterpolationMode.Bicubic
                        g.DrawImage(GetImage(i), New Point(rec.Location.X + 4, rec.Location.Y + 10))
                        rec.X = rec.X + 20
                        g.DrawString("    " & TabPages(i).Text, _item_font, _item_brush, rec, textformat)
                    Else
                        rec.X = rec.X + 20
                        g.DrawString(TabPages(i).Text, _item_font, _item_brush, rec, textformat)
                    End If
                Catch ex As Exception
                    rec.X = rec.X + 20
                    g.DrawString(TabPages(i).Text, _item_font, _item_brush, rec, textformat)
                End Try
            End If

        Next
        ' The finished frame is copied to the screen in one call.
        e.Graphics.DrawImage(bmp, 0, 0)
        textformat.Dispose()
        itemsbackbrush.Dispose()
        selborderpen.Dispose()
        borderpen.Dispose()
        g.Dispose()
        bmp.Dispose()
    End Sub

    ''' <summary>
    ''' DefaultValue only tells the designer when to serialize; the actual starting value comes from
    ''' the field initializer.
    ''' </summary>
    <DefaultValue(GetType(Color), "Control")>
    Public Property TabPageBorderColor As Color
        Get
            Return _tabbordercolor
        End Get
        Set(value As Color)
            _tabbordercolor = value
            ' Refresh invalidates the control and repaints it at once, so the new colour shows
            ' without waiting for the next paint.
            Me.Update()
            Me.Refresh()
        End Set
    End Property

    <DefaultValue(GetType(Color), "Control")>
    Public Property ItemsBorderColor As Color
        Get
            Return _itemsbordercolor
        End Get
        Set(value As Color)
            _itemsbordercolor = value
            Me.Update()
            Me.Refresh()
        End Set
    End Property

    <DefaultValue(GetType(Color), "Control")>
    Public Property ItemBackColor As Color
        Get
            Return _itembackcolor
        End Get
        Set(value As Color)
            _itembackcolor = value
            Me.Update()
            Me.Refresh()
        End Set
    End Property

    <DefaultValue(GetType(Color), "Control")>
    Public Property ItemsBackColor As Color
        Get
            Return _itemsbackcolor
        End Get
        Set(value As Color)
            _itemsbackcolor = value
            Me.Update()
            Me.Refresh()
        End Set
    End Property

    ''' <summary>
    ''' Stores the Font reference as given; it carries no DefaultValue, so the designer always
    ''' treats it as set.
    ''' </summary>
    Public Property SelectedItemFont As Font
        Get
            Return _sel_item_font
        End Get
        Set(value As Font)
            _sel_item_font = value
            Me.Update()
            Me.Refresh()
        End Set
    End Property

    ''' <summary>
    ''' Exposed as a Color although backed by a brush; the getter returns the brush's colour.
    ''' </summary>
    <DefaultValue(GetType(Color), "Black")>
    Public Property SelectedItemBrush As Color
        Get
            Return _sel_item_brush.Color
        End Get
        Set(value As Color)
            ' The old brush is disposed before the new one is created, because this control owns
            ' it.
            _sel_item_brush.Dispose()
            _sel_item_brush = New SolidBrush(value)
            Me.Update()
            Me.Refresh()
        End Set
    End Property

    Public Property ItemFont As Font
        Get
            Return _item_font
        End Get
        Set(value As Font)
            _item_font = value
            Me.Update()
            Me.Refresh()
        End Set
    End Property

    <DefaultValue(GetType(Color), "Black")>
    Public Property ItemBrush As Color
        Get
            Return _item_brush.Color
        End Get
        Set(value As Color)
            ' The old brush is disposed here for the same ownership reason as SelectedItemBrush.
            _item_brush.Dispose()
            _item_brush = New SolidBrush(value)
            Me.Update()
            Me.Refresh()
        End Set
    End Property

    <DefaultValue(GetType(Color), "Control")>
    Public Property SelectedItemBorderColour As Color
        Get
            Return _sel_item_bordercol
        End Get
        Set(value As Color)
            _sel_item_bordercol = value
            Me.Update()
            Me.Refresh()
        End Set
    End Property

    ''' <summary>
    ''' Refresh repaints at once, so the blend change shows immediately; the Update after it is
    ''' called with the repaint already done.
    ''' </summary>
    <DefaultValue(GetType(Color), "ButtonHighlight")>
    Public Property ItemBlendColour1 As Color
        Get
            Return _itemblcol1
        End Get
        Set(value As Color)
            _itemblcol1 = value
            Me.Refresh()
            Me.Update()
        End Set
    End Property

    <DefaultValue(GetType(Color), "ButtonFace")>
    Public Property ItemBlendColour2 As Color
        Get
            Return _itemblcol2
        End Get
        Set(value As Color)
            _itemblcol2 = value
            Me.Refresh()
            Me.Update()
        End Set
    End Property

    <DefaultValue(GetType(Color), "ButtonHighlight")>
    Public Property ItemBlendColour3 As Color
        Get
            Return _itemblcol3
        End Get
        Set(value As Color)
            _itemblcol3 = value
            Me.Refresh()
            Me.Update()
        End Set
    End Property

    ''' <summary>
    ''' This setter does not repaint, so a new angle appears only on the next paint.
    ''' </summary>
    <DefaultValue(90.0F)>
    Public Property ItemBlendangle As Single
        Get
            Return _ItemBlendangle
        End Get
        Set(value As Single)
            _ItemBlendangle = value
        End Set
    End Property


    <DefaultValue(GetType(Color), "ButtonHighlight")>
    Public Property SelectedItemBlendColour1 As Color
        Get
            Return _sel_itemblcol1
        End Get
        Set(value As Color)
            _sel_itemblcol1 = value
            Me.Refresh()
            Me.Update()
        End Set
    End Property

    <DefaultValue(GetType(Color), "ButtonFace")>
    Public Property SelectedItemBlendColour2 As Color
        Get
            Return _sel_itemblcol2
        End Get
        Set(value As Color)
            _sel_itemblcol2 = value
            Me.Refresh()
            Me.Update()
        End Set
    End Property

    <DefaultValue(GetType(Color), "ButtonHighlight")>
    Public Property SelectedItemBlendColour3 As Color
        Get
            Return _sel_itemblcol3
        End Get
        Set(value As Color)
            _sel_itemblcol3 = value
            Me.Refresh()
            Me.Update()
        End Set
    End Property

    ''' <summary>
    ''' Like ItemBlendangle, the new value takes effect on the next paint.
    ''' </summary>
    <DefaultValue(90.0F)>
    Public Property SelectedItemBlendangle As Single
        Get
            Return _SelectedItemBlendangle
        End Get
        Set(value As Single)
            _SelectedItemBlendangle = value
        End Set
    End Property

    ''' <summary>
    ''' Image setters store the reference without repainting, so a change shows on the next paint.
    ''' </summary>
    Public Property Image01 As Image
        Get
            Return _Image01
        End Get
        Set(value As Image)
            _Image01 = value
        End Set
    End Property

    Public Property Image02 As Image
        Get
            Return _Image02
        End Get
        Set(value As Image)
            _Image02 = value
        End Set
    End Property

    Public Property Image03 As Image
        Get
            Return _Image03
        End Get
        Set(value As Image)
            _Image03 = value
        End Set
    End Property

    Public Property Image04 As Image
        Get
            Return _Image04
        End Get
        Set(value As Image)
            _Image04 = value
        End Set
    End Property

    Public Property Image05 As Image
        Get
            Return _Image05
        End Get
        Set(value As Image)
            _Image05 = value
        End Set
    End Property

    Public Property Image06 As Image
        Get
            Return _Image06
        End Get
        Set(value As Image)
            _Image06 = value
        End Set
    End Property

    Public Property Image07 As Image
        Get
            Return _Image07
        End Get
        Set(value As Image)
            _Image07 = value
        End Set
    End Property

    Public Property Image08 As Image
        Get
            Return _Image08
        End Get
        Set(value As Image)
            _Image08 = value
        End Set
    End Property

    Public Property Image09 As Image
        Get
            Return _Image09
        End Get
        Set(value As Image)
            _Image09 = value
        End Set
    End Property

    Public Property Image10 As Image
        Get
            Return _Image10
        End Get
        Set(value As Image)
            _Image10 = value
        End Set
    End Property

    Public Property Image11 As Image
        Get
            Return _Image11
        End Get
        Set(value As Image)
            _Image11 = value
        End Set
    End Property

    ''' <summary>
    ''' Indexes outside 0 to 10 fall through the Select, and the function returns Nothing, so those
    ''' tabs draw text only.
    ''' </summary>
    Private Function GetImage(index As Integer) As Image
        Dim ImageToReturn As Image = Nothing
        Select Case index
            Case 0
                ImageToReturn = Image01
            Case 1
                ImageToReturn = Image02
            Case 2
                ImageToReturn = Image03
            Case 3
                ImageToReturn = Image04
            Case 4
                ImageToReturn = Image05
            Case 5
                ImageToReturn = Image06
            Case 6
                ImageToReturn = Image07
            Case 7
                ImageToReturn = Image08
            Case 8
                ImageToReturn = Image09
            Case 9
                ImageToReturn = Image10
            Case 10
                ImageToReturn = Image11
        End Select
        Return ImageToReturn
    End Function
End Class
