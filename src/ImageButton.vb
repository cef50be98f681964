' Draws an owner-painted button: an image chosen by Enabled, scaled by zoom and placed at one of
' nine alignments, a caption, and a border that is black only when focused. A mouse-down or an
' Enter key-down sets a shared pressed flag. OnPaint reads that flag to shift the background,
' image and text one pixel right and down, and a mouse-up or an Enter key-up clears it. Each paint
' goes to a cached off-screen bitmap that is copied to the screen in one call, and the empty
' OnPaintBackground keeps the default erase from running first. The second constructor loads both
' images from embedded resources and shrinks zoom until the enabled image fits.
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.ComponentModel.Design

Public Class ImageButton
    Inherits System.Windows.Forms.Control
    ''' <summary>
    ''' Nine anchor positions; the alignment fields store these values as Short, and OnPaint's
    ''' Select Case statements compare against them.
    ''' </summary>
    Public Enum Align
        TopLeft
        TopCenter
        TopRight
        MiddleLeft
        MiddleCenter
        MiddleRight
        BottomLeft
        BottomCenter
        BottomRight
    End Enum
    ''' <summary>
    ''' Drawn while Enabled is True; at draw time, every pixel matching its top-left pixel's colour
    ''' is made transparent.
    ''' </summary>
    Private _ImageEnable As Image
    ''' <summary>
    ''' Drawn while disabled; when Nothing, no image is drawn in that state.
    ''' </summary>
    Private _ImageDisable As Image
    ''' <summary>
    ''' Pressed state, set by mouse-down or Enter key-down; OnPaint reads it for the one-pixel
    ''' offset and to take focus.
    ''' </summary>
    Private _BPushed As Boolean
    ''' <summary>
    ''' Back buffer sized to ClientSize; kept between paints and replaced only when the size
    ''' changes.
    ''' </summary>
    Private _BmpOffscreen As Bitmap
    Private _Caption As String
    Private _ImageAlign As Short
    ''' <summary>
    ''' Set only by the constructors, which both use BottomCenter, since no property writes it.
    ''' </summary>
    Private _TextAlign As Short
    ''' <summary>
    ''' With True, the border is black while the control has focus; otherwise a white border is
    ''' drawn.
    ''' </summary>
    Private _Border As Boolean
    ''' <summary>
    ''' Multiplies the image's width and height when drawn; the 5% image margins use the unscaled
    ''' size.
    ''' </summary>
    Public zoom As Double = 1
    ''' <summary>
    ''' Caption font; the second constructor's fit test adds its Size value to pixel heights.
    ''' </summary>
    Public f As Font


    ''' <summary>
    ''' Designer constructor: 24x24, no images, zoom left at 1, and a bold 8-point generic
    ''' sans-serif caption font.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        _BPushed = False
        Size = New Size(24, 24)
        _ImageAlign = Align.TopCenter
        _TextAlign = Align.BottomCenter
        f = New Font(FontFamily.GenericSansSerif, 8, FontStyle.Bold)
        _Border = False

    End Sub

    ''' <summary>
    ''' The two image arguments are names of manifest resources in the executing assembly, read as
    ''' streams into new Bitmaps.
    ''' </summary>
    Public Sub New(_size As Size, _location As Point, _text As String, _border As Boolean, _font As Font, _imgEnabled As String, _imgDisabled As String)
        MyBase.New()
        _BPushed = False
        Size = _size
        Location = _location
        ' Goes through the Caption property, which only stores the text.
        Caption = _text
        _Border = _border
        f = _font
        ' The fit loop below measures only the enabled image, and the zoom it finds then scales
        ' whichever image is drawn.
        Me.ImageEnable = New Bitmap(Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream(_imgEnabled))
        Me.imageDisable = New Bitmap(Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream(_imgDisabled))
        ' Zoom drops in steps of 1/16 until a 10% top margin, the font size and the scaled image
        ' height fit the height, and the scaled image height fits the width, but not below 0.
        ' Example: height 60, font 8, image 48 gives 6+8+48=62, so zoom becomes 0.9375 and
        ' 6+8+45=59 fits.
        While (((Me.Height * 0.1) + f.Size + (Me.ImageEnable.Height * zoom) > Me.Height) Or ((Me.ImageEnable.Height * zoom) > Me.Width)) And zoom > 0
            zoom = zoom - 0.0625
        End While
        _ImageAlign = Align.TopCenter
        _TextAlign = Align.BottomCenter
    End Sub

    ''' <summary>
    ''' Renders into _BmpOffscreen in a fixed order (clear, background fill, image, caption,
    ''' border), so each step draws over the earlier ones, then copies the result to the screen.
    ''' </summary>
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        Try
            ' Java Like Double Buffering Technique
            ' Create Bitmap and surface for painting
            If _BmpOffscreen Is Nothing OrElse _BmpOffscreen.Size <> Me.ClientSize Then
                ' Created again whenever the client size has changed, so a resized button is
                ' painted whole.
                If _BmpOffscreen IsNot Nothing Then _BmpOffscreen.Dispose()
                _BmpOffscreen = New Bitmap(Me.ClientSize.Width, Me.ClientSize.Height)
            End If
            Using g As Graphics = Graphics.FromImage(_BmpOffscreen)
                ' Clear the Off-Screen surface with backcolor
                g.Clear(Me.BackColor)

                Dim ImageClientRectangle As Rectangle
                Dim ImageRectangle As Rectangle
                Dim ImageAlign_X As Integer
                Dim ImageAlign_Y As Integer
                Dim ImageMargin_X As Integer
                Dim ImageMargin_Y As Integer
                Dim ImageSelect As Image

                ' START -- Si no se especifica el client area en ClientRectangle, sale borde en el form.
                ImageClientRectangle = Me.ClientRectangle
                ' DrawRectangle draws one pixel past Width and Height, so shrinking by 2 keeps the
                ' outline inside even with the pressed shift: a 24-pixel client gives width 22, an
                ' outline from x 0 to 22, or 1 to 23 when pushed.
                ImageClientRectangle.Width = ImageClientRectangle.Width - 2
                ImageClientRectangle.Height = ImageClientRectangle.Height - 2
                ' END -- Si no se especifica el client area en ClientRectangle, sale borde en el form.

                '' START -- Pinta el fondo
                Dim backbrush As New SolidBrush(Me.Parent.BackColor)

                ' Because the border reuses this rectangle, the pressed shift moves the fill and
                ' the border together.
                If _BPushed Then
                    ImageClientRectangle.Location = New Point(ImageClientRectangle.Location.X + 1, ImageClientRectangle.Location.Y + 1)
                End If

                ' The fill uses the parent's BackColor, so the button blends with its container,
                ' while the one-pixel strip the pressed shift uncovers keeps this control's
                ' BackColor from the Clear.
                g.FillRectangle(backbrush, ImageClientRectangle)
                backbrush.Dispose()
                ' END -- Pinta el fondo

                ' START - Inserta imagen en el boton
                If Enabled = True Then
                    ' Enabled here reads MyBase.Enabled through the shadowing property.
                    ImageSelect = Me._ImageEnable
                Else
                    ImageSelect = Me._ImageDisable
                End If

                If Not ImageSelect Is Nothing Then
                    ' Margins are 5% of the unscaled image, rounded to Integer: a 48-pixel image
                    ' gives 2.4, stored as 2.
                    ImageMargin_X = ImageSelect.Width * 0.05
                    ImageMargin_Y = ImageSelect.Height * 0.05

                    ' Center cases use no margin on that axis, and right and bottom cases subtract
                    ' the scaled size and the margin. Example: TopCenter with Width 60, image 48
                    ' and zoom 0.9375 gives (60-45)/2 = 7.5, stored as 8 because VB rounds halves
                    ' to even.
                    Select Case _ImageAlign
                        Case Align.TopLeft
                            ImageAlign_X = 0 + ImageMargin_X
                            ImageAlign_Y = 0 + ImageMargin_Y
                        Case Align.TopCenter
                            ImageAlign_X = (Me.Width - ImageSelect.Width * zoom) / 2
                            ImageAlign_Y = 0 + ImageMargin_Y
                        Case Align.TopRight
                            ImageAlign_X = Me.Width - ImageSelect.Width * zoom - ImageMargin_X
                            ImageAlign_Y = 0 + ImageMargin_Y
                        Case Align.MiddleLeft
                            ImageAlign_X = 0 + ImageMargin_X
                            ImageAlign_Y = (Me.Height - ImageSelect.Height * zoom) / 2
                        Case Align.MiddleCenter
                            ImageAlign_X = (Me.Width - ImageSelect.Width * zoom) / 2
                            ImageAlign_Y = (Me.Height - ImageSelect.Height * zoom) / 2
                        Case Align.MiddleRight
                            ImageAlign_X = Me.Width - ImageSelect.Width * zoom - ImageMargin_X
                            ImageAlign_Y = (Me.Height - ImageSelect.Height * zoom) / 2
                        Case Align.BottomLeft
                            ImageAlign_X = 0 + ImageMargin_X
                            ImageAlign_Y = Me.Height - ImageSelect.Height * zoom - ImageMargin_Y
                        Case Align.BottomCenter
                            ImageAlign_X = (Me.Width - ImageSelect.Width * zoom) / 2
                            ImageAlign_Y = Me.Height - ImageSelect.Height * zoom - ImageMargin_Y
                        Case Align.BottomRight
                            ImageAlign_X = Me.Width - ImageSelect.Width * zoom - ImageMargin_X
                            ImageAlign_Y = Me.Height - ImageSelect.Height * zoom - ImageMargin_Y
                    End Select

                    ' The destination takes the scaled size, while DrawImage's source rectangle
                    ' below is the full unscaled image, so DrawImage does the scaling.
                    If Not _BPushed Then
                        ImageRectangle = New Rectangle(ImageAlign_X, ImageAlign_Y,
                              ImageSelect.Width * zoom, ImageSelect.Height * zoom)
                    Else
                        ImageRectangle = New Rectangle(ImageAlign_X + 1, ImageAlign_Y + 1,
                              ImageSelect.Width * zoom, ImageSelect.Height * zoom)
                    End If

                    ' Passing the same colour as low and high key makes exactly the top-left
                    ' pixel's colour transparent.
                    Dim imageatr As New ImageAttributes
                    Try
                        imageatr.SetColorKey(BackgroundImageColor(ImageSelect),
                                BackgroundImageColor(ImageSelect))
                        g.DrawImage(ImageSelect, ImageRectangle, 0, 0,
                                ImageSelect.Width, ImageSelect.Height, GraphicsUnit.Pixel, imageatr)
                    Finally
                        imageatr.Dispose()
                    End Try
                End If
                ' END - Inserta imagen en el boton

                ' START - Inserta texto en el boton
                If _Caption <> String.Empty Then
                    ' Reached only for a non-empty caption; VB's <> treats Nothing as equal to
                    ' String.Empty, so a Nothing caption also skips this block.
                    Dim iTextWidth As Integer
                    Dim iTextHeight As Integer
                    Dim iTextMargin_X As Integer
                    Dim iTextMargin_Y As Integer
                    Dim iTextAlign_X As Integer
                    Dim iTextAlign_Y As Integer


                    ' MeasureString returns Single sizes, which are rounded to Integer on
                    ' assignment.
                    iTextWidth = g.MeasureString(Caption, f).Width
                    iTextHeight = g.MeasureString(Caption, f).Height
                    ' Unlike the image margins, these are 5% of the control: a 60-pixel-high
                    ' button gives 3.
                    iTextMargin_X = Me.Width * 0.05
                    iTextMargin_Y = Me.Height * 0.05
                    ' Same nine-way placement as the image, using the measured text size instead
                    ' of the scaled image size.
                    Select Case _TextAlign
                        Case Align.TopLeft
                            iTextAlign_X = 0 + iTextMargin_X
                            iTextAlign_Y = 0 + iTextMargin_Y
                        Case Align.TopCenter
                            iTextAlign_X = (Me.Width - iTextWidth) / 2
                            iTextAlign_Y = 0 + iTextMargin_Y
                        Case Align.TopRight
                            iTextAlign_X = Me.Width - iTextWidth - iTextMargin_X
                            iTextAlign_Y = 0 + iTextMargin_Y
                        Case Align.MiddleLeft
                            iTextAlign_X = 0 + iTextMargin_X
                            iTextAlign_Y = (Me.Height - iTextHeight) / 2
                        Case Align.MiddleCenter
                            iTextAlign_X = (Me.Width - iTextWidth) / 2
                            iTextAlign_Y = (Me.Height - iTextHeight) / 2
                        Case Align.MiddleRight
                            iTextAlign_X = Me.Width - iTextWidth - iTextMargin_X
                            iTextAlign_Y = (Me.Height - iTextHeight) / 2
                        Case Align.BottomLeft
                            iTextAlign_X = 0 + iTextMargin_X
                            iTextAlign_Y = Me.Height - iTextHeight - iTextMargin_Y
                        Case Align.BottomCenter
                            iTextAlign_X = (Me.Width - iTextWidth) / 2
                            iTextAlign_Y = Me.Height - iTextHeight - iTextMargin_Y
                        Case Align.BottomRight
                            iTextAlign_X = Me.Width - iTextWidth - iTextMargin_X
                            iTextAlign_Y = Me.Height - iTextHeight - iTextMargin_Y
                    End Select

                    Dim foreBrush As SolidBrush
                    ' Black when enabled, gray when disabled.
                    If Enabled Then
                        foreBrush = New SolidBrush(Color.Black)
                    Else
                        foreBrush = New SolidBrush(Color.Gray)
                    End If
                    ' When pushed, the text shifts one pixel like the background and image.
                    If Not _BPushed Then
                        g.DrawString(_Caption, f, foreBrush, iTextAlign_X,
                                 iTextAlign_Y)
                    Else
                        g.DrawString(_Caption, f, foreBrush, iTextAlign_X + 1, iTextAlign_Y + 1)
                    End If
                    foreBrush.Dispose()

                End If
                ' Taking focus while pushed lets the border test below draw the black outline for
                ' a pressed button.
                If _BPushed Then
                    Me.Focus()
                End If
                ' END - Inserta texto en el boton

                ' Draw Border
                If Me.Border And Me.Focused Then
                    ' Drawn last, so the outline sits on top of the image and caption.
                    g.DrawRectangle(Pens.Black, ImageClientRectangle)
                Else
                    g.DrawRectangle(Pens.White, ImageClientRectangle)
                End If

                ' Copy Bitmap to Screen
                e.Graphics.DrawImage(_BmpOffscreen, 0, 0)
                ' Called after the copy, so Paint event handlers draw over the finished button.
                MyBase.OnPaint(e)
            End Using
        Catch ex As Exception
            ' Any exception, including Me.Parent being Nothing when the background brush is
            ' created, ends this paint with only a debug message; since nothing erases the
            ' background, the screen keeps its previous pixels.
            Debug.WriteLine("Error OnPaint(): " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Left empty so no background erase runs before OnPaint, which covers the whole client area
    ''' from the back buffer; this avoids flicker.
    ''' </summary>
    Protected Overrides Sub OnPaintBackground(ByVal e As System.Windows.Forms.PaintEventArgs)

    End Sub

    ''' <summary>
    ''' The repaint is queued before the base raises MouseDown.
    ''' </summary>
    Protected Overrides Sub OnMouseDown(ByVal e As System.Windows.Forms.MouseEventArgs)
        _BPushed = True
        Invalidate()
        MyBase.OnMouseDown(e)
    End Sub

    Protected Overrides Sub OnMouseUp(ByVal e As System.Windows.Forms.MouseEventArgs)
        ' Clears the flag and repaints, so the unpressed look appears at once.
        _BPushed = False
        Invalidate()
        MyBase.OnMouseUp(e)
    End Sub

    Public Shadows Sub Me_OnKeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles MyBase.KeyDown
        ' Enter marks the button pressed without a repaint.
        If e.KeyCode = Keys.Enter Then
            _BPushed = True
        End If
    End Sub

    Public Shadows Sub Me_OnKeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles MyBase.KeyUp
        ' Releases only while focused; an Enter released while unfocused leaves _BPushed set until
        ' a mouse-up. No repaint is requested here.
        If e.KeyCode = Keys.Enter And Me.Focused Then
            _BPushed = False
        End If
    End Sub

    ''' <summary>
    ''' Because of Shadows, this setter runs only through an ImageButton-typed reference.
    ''' </summary>
    Public Shadows Property Enabled() As Boolean
        Get
            Return MyBase.Enabled
        End Get
        Set(ByVal Value As Boolean)
            MyBase.Enabled = Value
            ' Repaints so the image and caption colour switch between the enabled and disabled
            ' look.
            Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' Image has no GetPixel, so the image is copied into a new Bitmap, read at (0,0), and the copy
    ''' is disposed. OnPaint calls this twice per paint, making two copies.
    ''' </summary>
    Private Function BackgroundImageColor(ByVal _image As Image) As System.Drawing.Color
        Using bmp As New Bitmap(_image)
            Return bmp.GetPixel(0, 0)
        End Using
    End Function

    ''' <summary>
    ''' Setting an image does not repaint; call Invalidate if the control is already shown.
    ''' </summary>
    Public Property ImageEnable() As Image
        Get
            Return _ImageEnable
        End Get
        Set(ByVal image As Image)
            _ImageEnable = image
        End Set
    End Property

    Public Property imageDisable() As Image
        Get
            Return _ImageDisable
        End Get
        Set(ByVal image As Image)
            _ImageDisable = image
        End Set
    End Property

    ''' <summary>
    ''' Stores the text without requesting a repaint.
    ''' </summary>
    Public Property Caption() As String
        Get
            Return _Caption
        End Get
        Set(ByVal value As String)
            _Caption = value
        End Set
    End Property

    ''' <summary>
    ''' Any Short is accepted; a value outside the nine Align members matches no Case, leaving X and
    ''' Y at 0, so the image is drawn at the top-left with no margin.
    ''' </summary>
    Public Property ImageAlign() As Short
        Get
            Return _ImageAlign
        End Get
        Set(ByVal value As Short)
            _ImageAlign = value
        End Set
    End Property

    Public Property Border() As Boolean
        Get
            Return _Border
        End Get
        Set(ByVal value As Boolean)
            _Border = value
        End Set
    End Property

End Class
