''' <summary>
''' Runs the login screen and the program's entry point: Main stores a new instance in the shared
''' _frmIndex and runs the message loop on it. Load copies the form size into Device, sets the title
''' and version, initializes the application and starts _Jobs. Form_Action checks both fields,
''' builds a fresh Ctx for the guest or from RESTClient.Login, then shows and initializes the shared
''' _MainMenuFrm and hides this form. Closing this form closes the menu form too and exits the
''' application.
''' </summary>
Public Class FrmIndex    
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

#End Region

    Dim Util As New Util
    Dim RESTClient As New RESTClient
    ''' <summary>
    ''' Passed to Util.SelectNextControlFocusable on each navigation key and set back to False by
    ''' Control_LostFocus.
    ''' </summary>
    Dim openControl As Boolean = False

    Public Shared Sub Main()
        Try
            ' An exception that escapes the message loop is shown in a message box, and Main then
            ' returns, ending the program.
            _frmIndex = New FrmIndex
            Application.Run(_frmIndex)
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show("Error en la aplicacion: " & Chr(10) & ex.Message, "Error", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error, System.Windows.Forms.MessageBoxDefaultButton.Button1)
        End Try

    End Sub


    Private Sub FrmIndex_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Try
            ' The menu form is created only on the first successful login, so it can still be
            ' Nothing here.
            If (_MainMenuFrm IsNot Nothing) Then
                _MainMenuFrm.Close()
            End If
            Me.Close()
            Application.Exit()
        Catch ex As Exception
            Excepciones.Show("FrmIndex.BtnSalir_Click: " & ex.Message, 0, MessageBoxIcon.Error)
        Finally
        End Try

    End Sub

    Private Sub Index_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            Device.WidthDisplay = Me.Width
            Device.HeightDisplay = Me.Height
            Me.Text = My.Resources.MobileLang.AppName

            LabelVersion.Text = String.Format("V. {0}", cabVersion)
            Util.InitApplication()
            _Jobs.Start()

        Catch ex As Exception
            Throw ex

        End Try

    End Sub

    Private Sub Form_Action()

        ' An empty field stops the login with a warning before Ctx is touched or any request is
        ' made; a field holding only spaces passes this check.
        If TxtUserName.Text.Equals("") Then
            MessageBox.Show("Debe ingresar el nombre de usuario", "Inicio de Sesion", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If

        If TxtPassword.Text.Equals("") Then
            MessageBox.Show("Debe ingresar la clave", "Inicio de Sesion", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If

        Try
            Cursor.Current = Cursors.WaitCursor
            BtnLogin.Enabled = False

            ' Every attempt replaces Ctx, so if Login throws, Ctx is left as a new Context with no
            ' user set.
            Ctx = New Context
            ' Guest access needs both fields to equal GuestUserCode and gives user id -1 without
            ' calling the server.
            If TxtUserName.Text = GuestUserCode And TxtPassword.Text = GuestUserCode Then
                Ctx.UserId = -1
                Ctx.UserName = GuestUserName
                Ctx.UserGroups.Add(GuestGroup)
            Else
                ' An exception from Login goes to the Catch below, so the menu is not shown and
                ' this form stays visible.
                Ctx.UserId = RESTClient.Login(TxtUserName.Text, TxtPassword.Text)
                Ctx.UserName = TxtUserName.Text
                Ctx.UserGroups.Add("User")
            End If

            ' The same menu form is reused across logins, and Initialize runs after Show on every
            ' login.
            If _MainMenuFrm Is Nothing Then
                _MainMenuFrm = New FrmMenuPrincipal()
            End If

            _MainMenuFrm.Show()
            _MainMenuFrm.Initialize()

            Me.Hide()

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            Exit Sub
        Finally
            ' This runs after success and failure alike, so the button is re-enabled and the wait
            ' cursor cleared even after this form is hidden.
            BtnLogin.Enabled = True
            Cursor.Current = Cursors.Default
        End Try

    End Sub

    Private Sub BtnLogin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnLogin.Click
        Form_Action()
    End Sub

    Private Sub FrmIndex_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' KeyPreview lets the form see Up, Down and Enter before the focused control does.
        If e.KeyCode = Keys.Up Or e.KeyCode = Keys.Down Or e.KeyCode = Keys.Enter Then
            Util.SelectNextControlFocusable(Me, MyBase.Controls, openControl, e)
        End If
    End Sub

    Private Sub Control_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        openControl = False
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            ' The file is started through the shell, so a non-executable file opens with its
            ' associated program.
            Dim startInfo As New System.Diagnostics.ProcessStartInfo(actualizacion.path & actualizacion.nombre, "")
            startInfo.UseShellExecute = True
            Dim exeProcess As New System.Diagnostics.Process
            exeProcess.StartInfo = startInfo
            exeProcess.Start()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub MIExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MIExit.Click
        Try
            ' No is the default button, so pressing Enter on the prompt keeps the application
            ' running.
            If MessageBox.Show("Seguro que desea salir?", "Alerta", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                Me.Close()
                Application.Exit()
            End If
        Catch ex As Exception
            Excepciones.Show("FrmIndex.MIExit_Click: " & ex.Message, 0, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub MILogin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Form_Action()

    End Sub


    ''' <summary>
    ''' Enter here only moves focus to the password field, and the login starts from the password
    ''' field or the button.
    ''' </summary>
    Private Sub TxtUserName_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtUserName.KeyUp
        If e.KeyCode = Keys.Enter Then
            TxtPassword.Focus()
        Else

        End If
    End Sub

    Private Sub TxtPassword_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtPassword.KeyUp
        If e.KeyCode = Keys.Enter Then
            Form_Action()
        Else

        End If
    End Sub

End Class
