' Builds a one-button submenu whose Pedidos button opens the sales order form, with a back menu
' item that returns to the main menu form. Load sizes and places the button on a grid and gives it
' a one-based Tag. KeyDown reads those Tags together with count to move focus between rows with
' the arrow keys. Click and Enter both run one action, which creates the order form on first use
' and reuses it afterwards.
Imports System.Windows.Forms
Imports Microsoft

Partial Public Class FrmMenuFunciones
    Public buttons As New List(Of BradeDex.ImageButton)
    ''' <summary>
    ''' Grid width in buttons; it sets button size, font size, placement and the step that Up and
    ''' Down move by.
    ''' </summary>
    Dim columns As Double = 3
    Private count As Double

#Region "Form Actions"

    Public Sub New()
        MyBase.New()
        InitializeComponent()

        'Aplicar textos
        Me.Text = My.Resources.MobileLang.AppName
    End Sub

    Public Sub Initialize()
        Authorize()
    End Sub

    Public Sub Authorize()

    End Sub

#End Region


    Private Sub FrmMenu_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim aFont As Font

        Dim margenBotones As Double = 3
        Dim margenVerticalBoton As Double = 2
        Dim anchoBoton As Double
        Dim altoBoton As Double
        Dim aSize As Size
        Dim margen As Double = 2


        ' If WidthDisplay were 240, the width is 240 / 3 - 3 = 77; if HeightDisplay were 320, the
        ' height is 320 / 3 * 0.68 - 2, about 70.5, which Size rounds to whole pixels.
        anchoBoton = ((WidthDisplay) / columns) - margenBotones
        altoBoton = ((HeightDisplay / columns) * 0.68) - margenVerticalBoton

        aSize = New Size(anchoBoton, altoBoton)


        count = 0
        Select Case columns
            Case 4
                aFont = New Font(FontFamily.GenericSansSerif, 7, System.Drawing.FontStyle.Bold)
            Case 3
                aFont = New Font(FontFamily.GenericSansSerif, 8, System.Drawing.FontStyle.Bold)
            Case Else
                aFont = New Font(FontFamily.GenericSansSerif, 9, System.Drawing.FontStyle.Bold)
        End Select

        ' Column is count Mod columns and row is count / columns rounded down, so Pedidos, at
        ' count 0, sits in column 0, row 0, at 1.5 + 2 from the left and 1 below the form's Top.
        Dim aPoint As New Point((count Mod columns) * (anchoBoton + margenBotones / 2) + margenBotones / 2 + margen, _
                                Math.Floor(count / columns) * (altoBoton + margenVerticalBoton) + (margenVerticalBoton / 2) + Me.Top)
        BtnSalesOrders = New BradeDex.ImageButton(aSize, aPoint, "Pedidos", True, aFont, "BradeDex.ProgramGroup_Enabled.jpg", "BradeDex.ProgramGroup_Disabled.jpg")
        ' One-based grid position that KeyDown shifts by columns for Up and Down.
        BtnSalesOrders.Tag = count + 1
        Me.Controls.Add(Me.BtnSalesOrders)
        Me.BtnSalesOrders.Parent = Me
        count += 1

    End Sub

    Private Sub BackForm_Action()
        ' This form is hidden rather than closed, so it keeps its button for the next visit.
        _MainMenuFrm.Show()
        Me.Hide()
    End Sub

    Private Sub MIAtras_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MIAtras.Click
        BackForm_Action()
    End Sub


#Region "Menu interactions"

    Private Sub FrmMenu_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Dim aControl As Control
        For Each aControl In Me.Controls
            If aControl.Focused Then
                aControl.Invalidate()
                ' Left and Right walk the tab order with wrapping and ignore the Tags.
                If e.KeyCode = Windows.Forms.Keys.Left Then 'IzQuierda
                    SelectNextControl(aControl, False, True, True, True)
                End If
                If e.KeyCode = Windows.Forms.Keys.Right Then 'Derecha
                    SelectNextControl(aControl, True, True, True, True)
                End If
                ' With only Pedidos placed, Tag and count are both 1, so 1 - 3 > 0 and 1 + 3 <= 1
                ' both fail and Up and Down do not move focus.
                If e.KeyCode = Windows.Forms.Keys.Up And aControl.Tag - columns > 0 Then 'Arriba
                    Dim anotherControl As Control
                    For Each anotherControl In Me.Controls
                        If anotherControl.GetType().Name = "ImageButton" And anotherControl.Tag = aControl.Tag - columns Then
                            If anotherControl.Enabled = False Then
                                Exit Sub
                            End If
                            anotherControl.Focus()
                            Exit For
                        End If
                    Next
                End If
                ' The bound keeps focus from moving past the last placed button.
                If e.KeyCode = Windows.Forms.Keys.Down And aControl.Tag + columns <= count Then 'Abajo
                    Dim anotherControl As Control
                    For Each anotherControl In Me.Controls
                        If anotherControl.GetType().Name = "ImageButton" And anotherControl.Tag = aControl.Tag + columns Then
                            If anotherControl.Enabled = False Then
                                Exit Sub
                            End If
                            anotherControl.Focus()
                            Exit For
                        End If
                    Next
                End If
                GC.Collect()
                Exit For
            End If
        Next
    End Sub

#End Region



#Region "BtnSalesOrders Section"
    Private Sub BtnSalesOrders_Action()
        ' Created once and kept in the shared variable; Show precedes Initialize so the order
        ' form's Load has run before Initialize uses it.
        If _CreateSalesOrderFrm Is Nothing Then _CreateSalesOrderFrm = New CreateSalesOrderFrm

        _CreateSalesOrderFrm.Show()
        _CreateSalesOrderFrm.Refresh()


        _CreateSalesOrderFrm.Initialize()

    End Sub
    Private Sub BtnSalesOrders_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSalesOrders.Click
        BtnSalesOrders_Action()
    End Sub
    Private Sub BtnSalesOrders_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles BtnSalesOrders.KeyUp
        If e.KeyCode = Windows.Forms.Keys.Enter Then
            BtnSalesOrders_Action()
        Else
            'Do Nothing
        End If
    End Sub
    Private Sub BtnSalesOrders_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles BtnSalesOrders.GotFocus, _
                                                                                                                 BtnSalesOrders.LostFocus
        ' Redrawn on both gaining and losing focus.
        BtnSalesOrders.Invalidate()
    End Sub
#End Region

End Class
