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
            ' Replaces the designer's 1000 ms interval with 10 ms so the first tick follows almost
            ' at once.
            TimerUpdate.Enabled = True

        Catch ex As Exception
            queueMessages.Enqueue(New Message("frmActualizacion.Initialize: " & ex.Message))
        Finally
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        End Try
    End Sub


    Private Sub BackForm_Action()
        ' Stopped first so no tick fires while this form is hidden.
        TimerUpdate.Enabled = False
        ' Kept disabled while it is shown and this form hides, so input cannot reach it
        ' mid-switch.
        _MainMenuFrm.Enabled = False
        _MainMenuFrm.Show()
        Me.Hide()
        _MainMenuFrm.Enabled = True
        GC.Collect()
    End Sub

    Private Sub BtnInstalar_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnInstalar.Click
        InstalarActualizacion()
    End Sub

    Private Sub InstalarActualizacion()
        Try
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
