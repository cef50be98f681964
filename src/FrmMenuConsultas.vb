' Builds a one-tile menu labeled Inventario, using the same display-based grid layout and Tag
' scheme as the inventory menu. On load the tile goes into cell 0, with Tag 1. Arrow keys move
' focus through the KeyDown handler, and the back item shows the shared main menu again while this
' form stays hidden.
Imports System.Windows.Forms
Imports System.Drawing

Public Class FrmMenuConsultas
    Inherits System.Windows.Forms.Form

    Public buttons As New List(Of ImageButton)
    Public WithEvents BtnArticulos As ImageButton

    ''' <summary>
    ''' Number of tiles per row; it drives tile width, font size and the row step used by Up and
    ''' Down.
    ''' </summary>
    Private columns As Double = 3.0
    ''' <summary>
    ''' Count of tiles created on load, used as the upper limit for Down.
    ''' </summary>
    Private count As Double

    Public Sub New()

        Me.InitializeComponent()

        Me.Text = My.Resources.MobileLang.AppName

    End Sub

    Public Sub Initialize()
        Me.ApplyRole()
    End Sub

    Public Sub ApplyRole()


    End Sub

    Private Sub FrmMenu_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        Dim buffer As Double = 3.0
        Dim separation As Double = 2.0
        ' A 240-pixel display gives 240 / 3 - 3 = 77 pixels per tile.
        Dim cell_width As Double = Device.WidthDisplay / Me.columns - buffer
        Dim cell_height As Double = Device.HeightDisplay / Me.columns * 0.68 - separation
        Dim _size As New Size(cell_width, cell_height)
        Dim initial As Double = 2.0
        Dim _font As Font
        Dim _point As Point

        Me.count = 0.0

        ' Three columns select the 8-point font.
        Select Case Me.columns
            Case 4.0
                _font = New Font(FontFamily.GenericSansSerif, 7, FontStyle.Bold)
            Case 3.0
                _font = New Font(FontFamily.GenericSansSerif, 8, FontStyle.Bold)
            Case Else
                _font = New Font(FontFamily.GenericSansSerif, 9, FontStyle.Bold)
        End Select

        ' For count 0 both Mod and Floor give 0, so the tile lands at x = 1.5 + 2 = 3.5 and y = 1
        ' + Me.Top.
        _point = New Point(((Me.count Mod Me.columns) * (cell_width + buffer / 2) + buffer / 2) + initial, Math.Floor(Me.count / Me.columns) * (cell_height + separation) + separation / 2 + Me.Top)
        Me.BtnArticulos = New ImageButton(_size, _point, "Inventario", True, _font, "BradeDex.ProgramGroup_Enabled.jpg", "BradeDex.ProgramGroup_Disabled.jpg")
        ' The Tag is the tile's one-based grid position, which is what the arrow-key handler
        ' compares against.
        Me.BtnArticulos.Tag = Me.count + 1
        Me.Controls.Add(Me.BtnArticulos)
        Me.BtnArticulos.Parent = Me
        Me.count += 1

    End Sub


    Private Sub BackForm_Action()
        ' The main menu is a shared instance that is shown again, and this form is hidden rather
        ' than closed.
        _MainMenuFrm.Show()
        Me.Hide()
    End Sub

    Private Sub MIAtras_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MIAtras.Click
        Me.BackForm_Action()
    End Sub


    Private Sub FrmMenu_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        For Each focusedControl As Control In Me.Controls
            If focusedControl.Focused Then
                focusedControl.Invalidate()
                If e.KeyCode = Keys.Left Then
                    ' Left and Right move through the tab order and wrap at the ends.
                    Me.SelectNextControl(focusedControl, False, True, True, True)
                End If
                If e.KeyCode = Keys.Right Then
                    Me.SelectNextControl(focusedControl, True, True, True, True)
                End If
                ' For the single tile, 1 - 3 is not above 0, so Up does nothing.
                If e.KeyCode = Keys.Up And (focusedControl.Tag - Me.columns) > 0 Then
                    For Each tile As Control In Me.Controls
                        If tile.GetType().Name = "ImageButton" And tile.Tag = (focusedControl.Tag - Me.columns) Then
                            If tile.Enabled = False Then
                                Exit Sub
                            End If
                            tile.Focus()
                            Exit For
                        End If
                    Next
                End If
                ' 1 + 3 = 4 is above count 1, so Down also keeps focus where it is.
                If e.KeyCode = Keys.Down And (focusedControl.Tag + Me.columns) <= Me.count Then
                    For Each tile As Control In Me.Controls
                        If tile.GetType().Name = "ImageButton" And tile.Tag = (focusedControl.Tag + Me.columns) Then
                            ' A disabled tile in the target cell leaves focus unchanged and ends
                            ' the handler.
                            If tile.Enabled = False Then
                                Exit Sub
                            End If
                            tile.Focus()
                            Exit For
                        End If
                    Next
                End If
                GC.Collect()
                Exit Sub
            End If
        Next
    End Sub

End Class
