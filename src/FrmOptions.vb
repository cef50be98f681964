' Options screen that lets the user switch offline mode and edit the REST endpoint, saves both to
' the current user's registry, shows battery levels while one tab is open, and manages the list of
' local printers. Initialize copies the shared WorkOffLine and EndPoint values into the controls,
' reloads the printers, sets the battery timer for the selected tab and clears the changed flag.
' Editing the checkbox or the endpoint text sets changedOptions and enables OK. OK copies the
' control values back into the shared globals and writes them to the registry on a background
' thread. Printer menu actions work on a single selected item, call the local SQL service, then
' rebuild the list.
Imports System.Threading
Imports Microsoft.Win32

Public Class FrmOptions

    ''' <summary>
    ''' True once the offline checkbox or endpoint text has been edited since the last Initialize or
    ''' OK; OK writes nothing while it is False.
    ''' </summary>
    Private changedOptions As Boolean
    Private RESTClient As New RESTClient()
    Private ServiceLocal As New SQLClient()
    Private printing As Printing

    Public Sub New()
        InitializeComponent()
        Me.Text = My.Resources.MobileLang.AppName
        LblVersionApp.Text = cabVersion
    End Sub

    Public Sub Initialize()
        ApplyRole()
        ' Setting Checked to a different value raises CheckStateChanged, which marks options as
        ' changed, so the flag and the OK button are reset only at the end of Initialize.
        chkInfoOnline.Checked = WorkOffLine
        LblTestConnection.Text = String.Empty
        TxtEndPoint.Text = EndPoint
        ConsultarImpresoras()
        ActivateTimers()
        changedOptions = False
        MIOk.Enabled = False
    End Sub
    Private Sub ApplyRole()

    End Sub
    Private Sub BackForm_Action()
        ' The timer is stopped before hiding so it does not keep polling the battery while the
        ' form is not visible.
        TimerBatery.Enabled = False
        _MainMenuFrm.Enabled = False
        _MainMenuFrm.Show()
        Me.Hide()
        _MainMenuFrm.Enabled = True
        GC.Collect()
    End Sub
    Private Sub ActivateTimers()
        TimerBatery.Enabled = False
        Dim current_selected_tab As String = TabControl1.TabPages(TabControl1.SelectedIndex).Text
        If current_selected_tab = "Bateria" Then
            TimerBatery.Enabled = True
        ElseIf current_selected_tab = "Dispositivo" Then
            Exit Sub
        End If
    End Sub

    Private Sub chkInfoOnline_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkInfoOnline.CheckStateChanged
        changedOptions = True
        MIOk.Enabled = True
    End Sub
    Private Sub saveOptions()
        Try
            ' Mark type CurrentUser = Preferencias de usuario asociadas al usuario actual
            '                         (equivalente HKEY_CURRENT_USER en linea de comandos)
            Dim regKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("SOFTWARE\\BradeDex", True)
            If regKey Is Nothing Then
                regKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("SOFTWARE\\BradeDex")
            End If

            ' Values come from the shared globals rather than the controls, so MIOk_Click must
            ' assign them before starting this thread.
            regKey.SetValue("WorkOffLine", WorkOffLine)
            regKey.SetValue("EndPoint", EndPoint)
            regKey.Close()

        Catch ex As Exception
            ' A failed save is only written to debug output and the user is not told.
            Debug.WriteLine("Exception saveOnlineOptions(): " & ex.Message)
        End Try
    End Sub

    Private Sub TimerBatery_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerBatery.Tick

        ' The label and bar are updated only when the reading differs from the bar's value. For
        ' example, with the bar at 80 and BatteryLife at 79, the label becomes "79%" and the bar
        ' becomes 79.
        If _frmOptions.PBMainBatery.Value <> Device.BatteryLife Then
            _frmOptions.LblMainStatus.Text = String.Format("{0}%", Device.BatteryLife)
            _frmOptions.PBMainBatery.Value = Device.BatteryLife
        End If

        If _frmOptions.PBBackUpBatery.Value <> Device.BackupBatteryLife Then
            _frmOptions.LblBackUpStatus.Text = String.Format("{0}%", Device.BackupBatteryLife)
            _frmOptions.PBBackUpBatery.Value = Device.BackupBatteryLife
        End If

    End Sub

    Private Sub TabControl_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        ActivateTimers()
    End Sub

    Private Sub MICancel_Click(sender As System.Object, e As System.EventArgs) Handles MICancel.Click
        BackForm_Action()
    End Sub

    Private Sub MIOk_Click(sender As System.Object, e As System.EventArgs) Handles MIOk.Click
        Try
            ' With no edits, OK only disables itself.
            If changedOptions Then
                WorkOffLine = chkInfoOnline.Checked
                EndPoint = TxtEndPoint.Text
                ' The registry write runs off the UI thread. Because IsBackground is True, an
                ' unfinished write does not keep the process alive at exit.
                Dim t As New Thread(AddressOf saveOptions)
                t.IsBackground = True
                t.Priority = ThreadPriority.Normal
                t.Start()
                ' The flag is cleared right after the thread starts, so a save that later fails
                ' inside saveOptions leaves the options marked as saved.
                changedOptions = False
            End If
            MIOk.Enabled = False
        Catch
            MessageBox.Show("Excepcion guardando opciones", "Opciones", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub TxtEndPoint_KeyUp(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles TxtEndPoint.KeyUp
        changedOptions = True
        MIOk.Enabled = True
    End Sub

    Private Sub RBtnWiFi_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RBtnWiFi.CheckedChanged
        If RBtnWiFi.Checked Then
        End If
    End Sub

    Private Sub RBtnGPRS_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RBtnGPRS.CheckedChanged
        If RBtnGPRS.Checked Then
        End If
    End Sub

    Private Sub ConsultarImpresoras()

        Try
            Cursor.Current = Cursors.WaitCursor

            ListView1.Items.Clear()
            ' The list is rebuilt from scratch from the local store. Each item keeps its printer
            ' object in ValueItem so the menu handlers can read it back from the selection.
            For Each printer As PmImpresoraBE In ServiceLocal.GetPrinters()
                Dim item As New MyListViewItem
                item.Text = printer.nombre
                item.ValueItem = printer
                ' ImageList1 holds the printer picture first and the default printer's second.
                item.ImageIndex = If(printer.predeterminada = "S", 1, 0)
                ListView1.Items.Add(item)
            Next

        Catch ex As Exception
            Debug.WriteLine(ex.Message)
        Finally
            Cursor.Current = Cursors.Default
        End Try

    End Sub
    Private Sub BtnAgregar_Click(sender As System.Object, e As System.EventArgs) Handles BtnAgregar.Click
        Try
            ' Opens the printer dialog in add mode with no printer. The list is reloaded only when
            ' the dialog returns OK.
            Dim add As New frmImpresora(frmImpresora.ActionForm.Agregar, Nothing)
            If add.ShowDialog() = Windows.Forms.DialogResult.OK Then
                'agrego una nueva impresora, vuevo a consultar las impresoras
                ConsultarImpresoras()
                GC.Collect()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub ContextMenuPrinter_Popup(sender As System.Object, e As System.EventArgs) Handles ContextMenuPrinter.Popup

        Try
            'Si hay una sola impresora seleccionada
            If ListView1.SelectedIndices.Count = 1 Then

                Dim item As MyListViewItem = ListView1.Items(ListView1.SelectedIndices(0))
                Dim printer As PmImpresoraBE = DirectCast(item.ValueItem, PmImpresoraBE)

                MIEliminar.Enabled = True
                MIPropiedades.Enabled = True
                'Si la impresora no es predeterminada
                MIPredeterminada.Enabled = (printer.predeterminada = "N")
            Else
                MIEliminar.Enabled = False
                MIPropiedades.Enabled = False
                MIPredeterminada.Enabled = False
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try


    End Sub
    Private Sub MIPredeterminada_Click(sender As System.Object, e As System.EventArgs) Handles MIPredeterminada.Click
        Try
            'Si hay una sola impresora seleccionada
            If ListView1.SelectedIndices.Count = 1 Then
                Dim item As MyListViewItem = ListView1.Items(ListView1.SelectedIndices(0))
                Dim printer As PmImpresoraBE = DirectCast(item.ValueItem, PmImpresoraBE)

                'Si la impresora no es predeterminada
                If printer.predeterminada = "N" Then
                    ServiceLocal.SetDefaultPrinter(printer)
                    ConsultarImpresoras()
                End If

            End If
        Catch ex As Exception
            ' Failures only log the sender's type to debug output, and the list is not reloaded.
            Debug.WriteLine(sender.GetType)
        End Try

    End Sub

    Private Sub MIEliminar_Click(sender As System.Object, e As System.EventArgs) Handles MIEliminar.Click
        Try
            'Si hay una sola impresora seleccionada
            If ListView1.SelectedIndices.Count = 1 Then

                Dim item As MyListViewItem = ListView1.Items(ListView1.SelectedIndices(0))
                Dim printer As PmImpresoraBE = DirectCast(item.ValueItem, PmImpresoraBE)

                ' Button2 is the default, so accepting the prompt without choosing answers No and
                ' nothing is deleted.
                If MessageBox.Show("Esta seguro de eliminar la impresora!", "Alerta",
                                   MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                    ServiceLocal.DeletePrinter(printer)
                    ConsultarImpresoras()
                End If
            End If

        Catch ex As Exception
            Debug.WriteLine(sender.GetType)
        End Try

    End Sub

    Private Sub MIPropiedades_Click(sender As System.Object, e As System.EventArgs) Handles MIPropiedades.Click

        Try
            'Si hay una sola impresora seleccionada
            If ListView1.SelectedIndices.Count = 1 Then
                Dim item As MyListViewItem = ListView1.Items(ListView1.SelectedIndices(0))
                Dim printer As PmImpresoraBE = DirectCast(item.ValueItem, PmImpresoraBE)

                Dim frmPrinter As New frmImpresora(frmImpresora.ActionForm.Editar, printer)

                ' The list is reloaded only when the edit dialog returns OK; GC.Collect runs
                ' however the dialog closes.
                If frmPrinter.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    ConsultarImpresoras()
                End If

                GC.Collect()

            End If
        Catch ex As Exception
            Debug.WriteLine(sender.GetType)
        End Try

    End Sub

    Private Sub MIPaginaPrueba_Click(sender As System.Object, e As System.EventArgs) Handles MIPaginaPrueba.Click
        Try
            'Si hay una sola impresora seleccionada
            If ListView1.SelectedIndices.Count = 1 Then
                Dim item As MyListViewItem = ListView1.Items(ListView1.SelectedIndices(0))
                Dim printer As PmImpresoraBE = DirectCast(item.ValueItem, PmImpresoraBE)
                ' A new Printing object is created for each test page. The confirmation message
                ' appears only if TestPage returns without throwing.
                Dim NewPrinting As New Printing

                NewPrinting.TestPage(printer)

                MessageBox.Show("Se ha enviado una pagina de prueba a la impresora!")
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

    End Sub

    Private Sub BtnTestConnection_Click(sender As System.Object, e As System.EventArgs) Handles BtnTestConnection.Click

        Try
            Cursor.Current = Cursors.WaitCursor
            ' The label is cleared first, so after an exception it stays empty while the error is
            ' shown. Otherwise it shows whatever text TestConnection returns.
            LblTestConnection.Text = String.Empty
            LblTestConnection.Text = RESTClient.TestConnection()
            Cursor.Current = Cursors.Default
        Catch ex As Exception
            ' The cursor is reset in both paths because this method has no Finally block.
            Cursor.Current = Cursors.Default
            MessageBox.Show(ex.Message, "Alerta", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

End Class
