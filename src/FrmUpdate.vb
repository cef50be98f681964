''' <summary>
''' Shows whether an update is pending and lets the user download it. Initialize arms a 10 ms timer,
''' and its tick fetches update info into _Definitions.actualizacion. The install button appears
''' only when that info's state is Pendiente. Installing passes the same object, with the progress
''' bar and status label, to _Update.updateFile. Back hides this form and re-shows the main menu.
''' </summary>
Public Class FrmUpdate
    Sub New()
        MyBase.New()

        'Llamada necesaria para el Diseñador de Windows Forms.
        InitializeComponent()

        'Agregue el código de inicialización después de la llamada a InitializeComponent

        Text = My.Resources.MobileLang.AppName

    End Sub

    Public Sub Initialize()
        Try
            ''RUN ONCE
            TimerUpdate.Interval = 10
            ' Starting a timer instead of checking here lets Initialize return, so the check runs
            ' later from the message loop.
            TimerUpdate.Enabled = True

        Catch ex As Exception
            ' Errors here are queued as messages rather than shown in a dialog.
            queueMessages.Enqueue(New Message("frmActualizacion.Initialize: " & ex.Message))
        Finally
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        End Try
    End Sub


    Private Sub BackForm_Action()
        TimerUpdate.Enabled = False
        _MainMenuFrm.Enabled = False
        _MainMenuFrm.Show()
        Me.Hide()
        _MainMenuFrm.Enabled = True
        GC.Collect()
    End Sub

    Private Sub BtnInstalar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnInstalar.Click
        InstalarActualizacion()
    End Sub

    ''' <summary>
    ''' Runs once per Initialize: reads the update server's FileInfo.txt and offers a pending
    ''' version.
    ''' </summary>
    Private Sub TimerUpdate_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerUpdate.Tick
        ' Disabled before any work, so a slow or failing check cannot fire the tick again.
        TimerUpdate.Enabled = False
        Try
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            ' The defaults are set first, so a null result, a state other than pending, or an
            ' exception leaves "no updates" showing with the button hidden.
            LblInfo.Text = "No hay actualizaciones disponibles"
            BtnInstalar.Visible = False
            _Definitions.actualizacion = _Update.GetInfoUpdate()
            If actualizacion IsNot Nothing AndAlso actualizacion.estado = _Update.TipoUpdate.Pendiente Then
                LblInfo.Text = String.Format("{0}{1}Version {2}", actualizacion.nombre, vbCrLf, actualizacion.atributos)
                BtnInstalar.Visible = True
            End If
        Catch ex As Exception
            Excepciones.Show(ex.Message, 0, MessageBoxIcon.Error)
        Finally
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Downloads the pending package into its path; starting the installer is the device's part.
    ''' </summary>
    Private Sub InstalarActualizacion()
        Try
            ' Back stays disabled during the download. The Finally block re-enables it and hides
            ' the progress panel even when updateFile throws.
            MIAtras.Enabled = False
            PanelProgress.Visible = True
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            _Update.updateFile(actualizacion, ProgressBarParcial, LblEstado)
            ' This is reached only if updateFile returned without throwing.
            LblInfo.Text = String.Format("Descargado en {0}{1}", actualizacion.path, actualizacion.nombre)
        Catch ex As Exception
            Excepciones.Show(ex.Message, 0, MessageBoxIcon.Error)
        Finally
            MIAtras.Enabled = True
            PanelProgress.Visible = False
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        End Try
    End Sub

    Private Sub MIAtras_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MIAtras.Click
        BackForm_Action()
    End Sub
End Class
