' Lays out a grid of image tiles that open two stock screens, with tile sizes taken from the
' device display. On load each tile is placed by its creation index and keeps its one-based grid
' position in Tag. The KeyDown handler combines those Tags with columns and count to move focus up
' or down a row. A click or Enter runs a tile's action, and the back item returns to the shared
' main menu.
Imports System.Windows.Forms
Imports System.Drawing

Public Class FrmInventoryMenu
    Inherits System.Windows.Forms.Form

    Public buttons As New List(Of ImageButton)

    Public WithEvents BtnStockCurrent As ImageButton
    Public WithEvents BtnStockCounting As ImageButton

    ''' <summary>
    ''' Grid width in tiles; it sets tile width, row height, font size and the row step used by Up
    ''' and Down.
    ''' </summary>
    Private columns As Double = 3.0
    ''' <summary>
    ''' Tiles placed so far, reset on each load; Down may not go past this Tag.
    ''' </summary>
    Private count As Double

    Public Sub New()

        Me.InitializeComponent()

        Me.Text = My.Resources.MobileLang.AppName

    End Sub

    Public Sub Initialize()
        Me.Authorize()
    End Sub

    Public Sub Authorize()


    End Sub

    Private Sub FrmMenu_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        Dim buffer As Double = 3.0
        Dim separation As Double = 2.0
        ' For a 240-pixel-wide display, each tile is 240 / 3 - 3 = 77 pixels wide, which leaves
        ' room for the gaps added when positions are worked out.
        Dim cell_width As Double = Device.WidthDisplay / Me.columns - buffer
        Dim cell_height As Double = Device.HeightDisplay / Me.columns * 0.68 - separation
        Dim _size As New Size(cell_width, cell_height)
        Dim initial As Double = 2.0
        Dim _font As Font
        Dim _point As Point

        Me.count = 0.0

        ' Wider grids get smaller text: 4 columns use 7 point, 3 use 8 and anything else 9.
        Select Case Me.columns
            Case 4.0
                _font = New Font(FontFamily.GenericSansSerif, 7, FontStyle.Bold)
            Case 3.0
                _font = New Font(FontFamily.GenericSansSerif, 8, FontStyle.Bold)
            Case Else
                _font = New Font(FontFamily.GenericSansSerif, 9, FontStyle.Bold)
        End Select

        ' Column is count Mod columns and row is Floor(count / columns); with 77-pixel tiles, the
        ' second tile (count 1) gets x = 78.5 + 1.5 + 2 = 82, and both tiles sit at y = 1 +
        ' Me.Top.
        _point = New Point(((Me.count Mod Me.columns) * (cell_width + buffer / 2) + buffer / 2) + initial, Math.Floor(Me.count / Me.columns) * (cell_height + separation) + separation / 2 + Me.Top)
        Me.BtnStockCurrent = New ImageButton(_size, _point, "Existencias", True, _font, "BradeDex.ProgramGroup_Enabled.jpg", "BradeDex.ProgramGroup_Disabled.jpg")
        ' The one-based position in Tag is how the keyboard handler finds the tile one row up or
        ' down.
        Me.BtnStockCurrent.Tag = Me.count + 1
        Me.Controls.Add(Me.BtnStockCurrent)
        Me.BtnStockCurrent.Parent = Me
        Me.count += 1

        _point = New Point(((Me.count Mod Me.columns) * (cell_width + buffer / 2) + buffer / 2) + initial, Math.Floor(Me.count / Me.columns) * (cell_height + separation) + separation / 2 + Me.Top)
        Me.BtnStockCounting = New ImageButton(_size, _point, "Conteos", True, _font, "BradeDex.ProgramGroup_Enabled.jpg", "BradeDex.ProgramGroup_Disabled.jpg")
        Me.BtnStockCounting.Tag = Me.count + 1
        Me.Controls.Add(Me.BtnStockCounting)
        Me.BtnStockCounting.Parent = Me
        Me.count += 1

    End Sub

    Private Sub BackForm_Action()
        ' This form is only hidden, so it can be shown again later.
        _MainMenuFrm.Show()
        Me.Hide()
    End Sub

    Private Sub MitBackForm_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MitBackForm.Click
        Me.BackForm_Action()
    End Sub


    Private Sub FrmMenu_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Only the focused control is handled; the Exit Sub below ends the scan.
        For Each focusedControl As Control In Me.Controls
            If focusedControl.Focused Then
                focusedControl.Invalidate()
                If e.KeyCode = Keys.Left Then
                    ' Left and Right follow the tab order and wrap at either end.
                    Me.SelectNextControl(focusedControl, False, True, True, True)
                End If
                If e.KeyCode = Keys.Right Then
                    Me.SelectNextControl(focusedControl, True, True, True, True)
                End If
                ' A Tag of 2 minus 3 is not above 0, so a first-row tile ignores Up.
                If e.KeyCode = Keys.Up And (focusedControl.Tag - Me.columns) > 0 Then
                    For Each tile As Control In Me.Controls
                        If tile.GetType().Name = "ImageButton" And tile.Tag = (focusedControl.Tag - Me.columns) Then
                            ' If the target tile is disabled, focus stays where it is.
                            If tile.Enabled = False Then
                                Exit Sub
                            End If
                            tile.Focus()
                            Exit For
                        End If
                    Next
                End If
                ' With two tiles, 1 + 3 = 4 exceeds count 2, so Down leaves focus in place.
                If e.KeyCode = Keys.Down And (focusedControl.Tag + Me.columns) <= Me.count Then
                    For Each tile As Control In Me.Controls
                        If tile.GetType().Name = "ImageButton" And tile.Tag = (focusedControl.Tag + Me.columns) Then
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


    Private Sub StockCurrentFrm_Action()
        ' Each press builds and initializes a new modal dialog and disposes it after it closes.
        Dim stockCurrent As StockCurrentFrm = New StockCurrentFrm()
        stockCurrent.Initialize()
        stockCurrent.ShowDialog()
        stockCurrent.Dispose()
    End Sub

    Private Sub BtnStockCurrent_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnStockCurrent.Click
        Me.StockCurrentFrm_Action()
    End Sub

    Private Sub BtnStockCurrent_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles BtnStockCurrent.KeyUp
        If e.KeyCode = Keys.Enter Then
            Me.StockCurrentFrm_Action()
        Else

        End If
    End Sub

    ''' <summary>
    ''' Both focus events trigger a repaint, so the tile redraws as it gains or loses focus.
    ''' </summary>
    Private Sub BtnStockCurrent_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnStockCurrent.LostFocus, BtnStockCurrent.GotFocus
        Me.BtnStockCurrent.Invalidate()
    End Sub


    Private Sub BtnStockCounting_Action()
        ' The counting form is created on first use and kept in a shared field, so it is reused,
        ' shown modeless and initialized again on every press.
        If _StockCountingFrm Is Nothing Then
            _StockCountingFrm = New StockCountingFrm()
        End If
        _StockCountingFrm.Show()
        _StockCountingFrm.Refresh()
        _StockCountingFrm.Initialize()
    End Sub

    Private Sub BtnStockCounting_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnStockCounting.Click
        Me.BtnStockCounting_Action()
    End Sub

    Private Sub BtnStockCounting_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles BtnStockCounting.KeyUp
        If e.KeyCode = Keys.Enter Then
            Me.BtnStockCounting_Action()
        Else

        End If
    End Sub

    Private Sub BtnStockCounting_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnStockCounting.LostFocus, BtnStockCounting.GotFocus
        Me.BtnStockCounting.Invalidate()
    End Sub


End Class
