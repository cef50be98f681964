' Main menu that lays out five image buttons on a three-column grid, enables each one by the
' user's groups, and opens the matching form when a button is clicked or Enter is released on it.
' Load must run before Initialize, because Load creates the buttons that ApplyRole enables or
' disables. The forms opened from here follow the same Show-then-Initialize order. Each target
' form is held in a shared variable, created once and reused. Arrow keys move focus through the
' grid using the one-based Tags set in Load, and the session menu item returns to the index form
' with its password box emptied.
Imports System.Windows.Forms
Imports Microsoft

Partial Public Class FrmMenuPrincipal
    Public buttons As New List(Of BradeDex.ImageButton)
    ''' <summary>
    ''' Grid width in buttons; changing it moves every button, changes the font and changes which
    ''' Tag Up and Down land on.
    ''' </summary>
    Dim columns As Double = 3
    ''' <summary>
    ''' Buttons placed so far; Load resets it to 0 before placing.
    ''' </summary>
    Private count As Double

#Region "Form Actions"

    Public Sub New()
        MyBase.New()
        InitializeComponent()

        'Aplicar textos
        Me.Text = My.Resources.MobileLang.AppName
    End Sub

    Public Sub Initialize()
        ApplyRole()
    End Sub

    ''' <summary>
    ''' Must run after Load, because Load creates the buttons and until then they are Nothing.
    ''' Inventory and Funciones need the default or admin group, and Options, Actualizar and Ayuda
    ''' also allow guests. Or evaluates every UserInGroup call.
    ''' </summary>
    Public Sub ApplyRole()
        ' A user in the guest group alone, for example, gets Inventario and Funciones disabled and
        ' Opciones, Actualizar and Ayuda enabled.
        Me.BtnInventory.Enabled = Ctx.UserInGroup(DefaultGroup) Or Ctx.UserInGroup(AdminGroup)
        Me.BtnOptions.Enabled = Ctx.UserInGroup(GuestGroup) Or Ctx.UserInGroup(DefaultGroup) Or Ctx.UserInGroup(AdminGroup)
        Me.BtnTasks.Enabled = Ctx.UserInGroup(DefaultGroup) Or Ctx.UserInGroup(AdminGroup)
        Me.BtnUpdates.Enabled = Ctx.UserInGroup(GuestGroup) Or Ctx.UserInGroup(DefaultGroup) Or Ctx.UserInGroup(AdminGroup)
        Me.BtnHelp.Enabled = Ctx.UserInGroup(GuestGroup) Or Ctx.UserInGroup(DefaultGroup) Or Ctx.UserInGroup(AdminGroup)
    End Sub

    Private Sub FrmMenu_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim aFont As Font

        Dim margenBotones As Double = 3
        Dim margenVerticalBoton As Double = 2
        Dim anchoBoton As Double
        Dim altoBoton As Double
        Dim aSize As Size
        Dim margen As Double = 2

        ' With columns at 3, each button takes a third of WidthDisplay less 3 and 68 percent of a
        ' third of HeightDisplay less 2; the Doubles are rounded when Size takes them as integers.
        anchoBoton = ((WidthDisplay) / columns) - margenBotones
        altoBoton = ((HeightDisplay / columns) * 0.68) - margenVerticalBoton

        aSize = New Size(anchoBoton, altoBoton)


        count = 0
        ' Narrower columns get a smaller font; with columns at 3 the buttons use 8-point bold sans
        ' serif.
        Select Case columns
            Case 4
                aFont = New Font(FontFamily.GenericSansSerif, 7, System.Drawing.FontStyle.Bold)
            Case 3
                aFont = New Font(FontFamily.GenericSansSerif, 8, System.Drawing.FontStyle.Bold)
            Case Else
                aFont = New Font(FontFamily.GenericSansSerif, 9, System.Drawing.FontStyle.Bold)
        End Select

        ' Position comes from count before it is advanced: the column is count Mod 3 times the
        ' width plus 1.5, and the row is count / 3 rounded down times the height plus 2, offset by
        ' the margins and the form's Top.
        Dim aPoint As New Point((count Mod columns) * (anchoBoton + margenBotones / 2) + margenBotones / 2 + margen, _
                                Math.Floor(count / columns) * (altoBoton + margenVerticalBoton) + (margenVerticalBoton / 2) + Me.Top)
        BtnInventory = New BradeDex.ImageButton(aSize, aPoint, "Inventario", True, aFont, "BradeDex.ProgramGroup_Enabled.jpg", "BradeDex.ProgramGroup_Disabled.jpg")
        ' Tags run 1 to 5 in placement order: Inventario 1, Opciones 2 and Funciones 3 fill the
        ' first row, and Actualizar 4 and Ayuda 5 start the second.
        BtnInventory.Tag = count + 1
        Me.Controls.Add(Me.BtnInventory)
        Me.BtnInventory.Parent = Me
        count += 1

        aPoint = New Point((count Mod columns) * (anchoBoton + margenBotones / 2) + margenBotones / 2 + margen, _
                               Math.Floor(count / columns) * (altoBoton + margenVerticalBoton) + (margenVerticalBoton / 2) + Me.Top)
        BtnOptions = New BradeDex.ImageButton(aSize, aPoint, "Opciones", True, aFont, "BradeDex.Options_Enabled.jpg", "BradeDex.Options_Disabled.jpg")
        BtnOptions.Tag = count + 1
        Me.Controls.Add(Me.BtnOptions)
        Me.BtnOptions.Parent = Me
        count += 1

        aPoint = New Point((count Mod columns) * (anchoBoton + margenBotones / 2) + margenBotones / 2 + margen, _
                               Math.Floor(count / columns) * (altoBoton + margenVerticalBoton) + (margenVerticalBoton / 2) + Me.Top)
        BtnTasks = New BradeDex.ImageButton(aSize, aPoint, "Funciones", True, aFont, "BradeDex.ProgramGroup_Enabled.jpg", "BradeDex.ProgramGroup_Disabled.jpg")
        BtnTasks.Tag = count + 1
        Me.Controls.Add(Me.BtnTasks)
        Me.BtnTasks.Parent = Me
        count += 1

        aPoint = New Point((count Mod columns) * (anchoBoton + margenBotones / 2) + margenBotones / 2 + margen, _
                               Math.Floor(count / columns) * (altoBoton + margenVerticalBoton) + (margenVerticalBoton / 2) + Me.Top)
        ' With count at 3, Actualizar lands in column 0 of row 1, so its x matches Inventario's
        ' and its y is one button height plus 2 lower.
        BtnUpdates = New BradeDex.ImageButton(aSize, aPoint, "Actualizar", True, aFont, "BradeDex.ProgramGroup_Enabled.jpg", "BradeDex.ProgramGroup_Disabled.jpg")
        BtnUpdates.Tag = count + 1
        Me.Controls.Add(Me.BtnUpdates)
        Me.BtnUpdates.Parent = Me
        count += 1

        aPoint = New Point((count Mod columns) * (anchoBoton + margenBotones / 2) + margenBotones / 2 + margen, _
                               Math.Floor(count / columns) * (altoBoton + margenVerticalBoton) + (margenVerticalBoton / 2) + Me.Top)
        BtnHelp = New BradeDex.ImageButton(aSize, aPoint, "Ayuda", True, aFont, "BradeDex.ProgramGroup_Enabled.jpg", "BradeDex.ProgramGroup_Disabled.jpg")
        BtnHelp.Tag = count + 1
        Me.Controls.Add(Me.BtnHelp)
        Me.BtnHelp.Parent = Me
        ' With five buttons and three columns, count ends at 5: Down from the first row reaches
        ' the second only below Inventario and Opciones.
        count += 1

    End Sub

    Private Sub BackForm_Action()
        ' The password box is emptied before the index form is shown, so the index form comes back
        ' without the last entry; the menu is hidden, not closed, and keeps its buttons.
        _frmIndex.TxtPassword.Text = ""
        _frmIndex.Show()
        Me.Hide()
    End Sub

    Private Sub MICerrarSesion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MICerrarSesion.Click
        BackForm_Action()
    End Sub

#End Region


#Region "Menu interactions"

#Region "BtnInventory Section"
    Private Sub BtnInventory_Action()
        ' Created on first use and kept in the shared variable, so every later press reuses the
        ' same form instance.
        If _frmInventoryMenu Is Nothing Then _frmInventoryMenu = New FrmInventoryMenu

        ' Show comes first so the target form's Load has run before Initialize, the same order
        ' ApplyRole relies on here; Refresh paints it before Initialize does its work.
        _frmInventoryMenu.Show()
        _frmInventoryMenu.Refresh()


        _frmInventoryMenu.Initialize()

    End Sub
    Private Sub BtnInventory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnInventory.Click
        BtnInventory_Action()
    End Sub
    Private Sub BtnInventory_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles BtnInventory.KeyUp
        ' Enter is acted on at key release, matching Click, so both paths open the same form.
        If e.KeyCode = Windows.Forms.Keys.Enter Then
            BtnInventory_Action()
        Else
            'Do Nothing
        End If
    End Sub
    ''' <summary>
    ''' Handles both GotFocus and LostFocus and invalidates, so the button is redrawn whenever its
    ''' focus changes.
    ''' </summary>
    Private Sub BtnInventory_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles BtnInventory.GotFocus, _
                                                                                                                 BtnInventory.LostFocus
        BtnInventory.Invalidate()
    End Sub
#End Region

#Region "BtnTasks Section"
    Private Sub BtnTasks_Action()
        ' Opens the Funciones submenu, whose Initialize runs Authorize after Show, in the same
        ' order as the other actions.
        If _frmMenuFunciones Is Nothing Then _frmMenuFunciones = New FrmMenuFunciones

        _frmMenuFunciones.Show()
        _frmMenuFunciones.Refresh()


        _frmMenuFunciones.Initialize()

    End Sub
    Private Sub BtnTasks_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnTasks.Click
        BtnTasks_Action()
    End Sub
    Private Sub BtnTasks_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles BtnTasks.KeyUp
        If e.KeyCode = Windows.Forms.Keys.Enter Then
            BtnTasks_Action()
        Else
            'Do Nothing
        End If
    End Sub
    Private Sub BtnTasks_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles BtnTasks.GotFocus, _
                                                                                                                 BtnTasks.LostFocus
        BtnTasks.Invalidate()
    End Sub
#End Region

#Region "BtnOptions Section"
    Private Sub FrmOptions_Action()
        ' Same create-once, Show, Refresh, Initialize sequence as the other actions; moving
        ' Initialize before Show would run it before the form's first Load.
        If _frmOptions Is Nothing Then _frmOptions = New FrmOptions

        _frmOptions.Show()
        _frmOptions.Refresh()


        _frmOptions.Initialize()
    End Sub
    Private Sub BtnOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOptions.Click
        FrmOptions_Action()
    End Sub
    Private Sub BtnOptions_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles BtnOptions.KeyUp
        If e.KeyCode = Windows.Forms.Keys.Enter Then
            FrmOptions_Action()
        Else
            'Do Nothing
        End If
    End Sub
    Private Sub BtnOptions_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles BtnOptions.GotFocus, _
                                                                                                                 BtnOptions.LostFocus
        BtnOptions.Invalidate()
    End Sub
#End Region

#Region "BtnUpdates Section"
    Private Sub FrmUpdate_Action()
        If _frmUpdate Is Nothing Then _frmUpdate = New FrmUpdate

        _frmUpdate.Show()
        _frmUpdate.Refresh()


        _frmUpdate.Initialize()
    End Sub
    Private Sub BtnUpdates_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnUpdates.Click
        FrmUpdate_Action()
    End Sub
    Private Sub BtnUpdates_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles BtnUpdates.KeyUp
        If e.KeyCode = Windows.Forms.Keys.Enter Then
            FrmUpdate_Action()
        Else
            'Do Nothing
        End If
    End Sub
    Private Sub BtnUpdates_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles BtnUpdates.GotFocus, _
                                                                                                                 BtnUpdates.LostFocus
        BtnUpdates.Invalidate()
    End Sub
#End Region

#Region "BtnHelp Section"
    Private Sub FrmHelp_Action()
        If _frmHelp Is Nothing Then _frmHelp = New FrmHelp

        _frmHelp.Show()
        _frmHelp.Refresh()


        _frmHelp.Initialize()

    End Sub
    Private Sub BtnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnHelp.Click
        FrmHelp_Action()
    End Sub
    Private Sub BtnHelp_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles BtnHelp.KeyUp
        If e.KeyCode = Windows.Forms.Keys.Enter Then
            FrmHelp_Action()
        Else
            'Do Nothing
        End If
    End Sub
    Private Sub BtnHelp_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles BtnHelp.GotFocus, _
                                                                                                                 BtnHelp.LostFocus
        BtnHelp.Invalidate()
    End Sub
#End Region

    Private Sub FrmMenu_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Dim aControl As Control
        ' Only the first focused control found is handled, because Exit For at the end stops the
        ' scan.
        For Each aControl In Me.Controls
            If aControl.Focused Then
                ' Invalidated before focus moves so the button losing focus is repainted.
                aControl.Invalidate()
                ' Left and Right walk the tab order with wrapping, not the Tags, so they can cross
                ' rows; disabled buttons are passed over because they cannot be selected.
                If e.KeyCode = Windows.Forms.Keys.Left Then 'IzQuierda
                    SelectNextControl(aControl, False, True, True, True)
                End If
                If e.KeyCode = Windows.Forms.Keys.Right Then 'Derecha
                    SelectNextControl(aControl, True, True, True, True)
                End If
                ' Up subtracts columns from the Tag: from Actualizar, Tag 4, it looks for Tag 1,
                ' while from the first row the result is 0 or less and nothing happens.
                If e.KeyCode = Windows.Forms.Keys.Up And aControl.Tag - columns > 0 Then 'Arriba
                    Dim anotherControl As Control
                    For Each anotherControl In Me.Controls
                        If anotherControl.GetType().Name = "ImageButton" And anotherControl.Tag = aControl.Tag - columns Then
                            ' If the target is disabled, the handler returns with focus unchanged;
                            ' for a guest, Up from Actualizar stops here because Inventario is
                            ' disabled.
                            If anotherControl.Enabled = False Then
                                Exit Sub
                            End If
                            anotherControl.Focus()
                            Exit For
                        End If
                    Next
                End If
                ' The bound stops at the last placed button.
                If e.KeyCode = Windows.Forms.Keys.Down And aControl.Tag + columns <= count Then 'Abajo
                    Dim anotherControl As Control
                    For Each anotherControl In Me.Controls
                        ' The type-name check keeps any control that is not an ImageButton out of
                        ' the match; from Opciones, Tag 2, this finds Ayuda, Tag 5.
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


End Class
