''' <summary>
''' A modal prompt that returns a string: the constructor sets the caption, the prompt label and a
''' default result, and ShowDialog blocks until the form closes and then returns value. OK or Enter
''' copies the text box into value, while Cancel or closing the window leaves the default in place.
''' </summary>
Public Class FrmInputBox

    Public value As String

    ''' <summary>
    ''' Hides the base ShowDialog and returns value instead of the DialogResult, so a cancel gives
    ''' back the default string.
    ''' </summary>
    Public Function ShowDialog() As String
        MyBase.ShowDialog()

        Return Me.value

    End Function

    Public Sub New(title As String, text As String, defaultValue As String)

        InitializeComponent()
        Me.Text = title
        Me.LblText.Text = text
        ' The default is not copied into the text box here; it is only what gets returned if the
        ' user cancels.
        Me.value = defaultValue

    End Sub
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.value = Me.TxtInput.Text
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub FrmInputBox_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.WindowState = FormWindowState.Maximized
        Me.TxtInput.Focus()

    End Sub

    Private Sub TxtInput_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtInput.KeyUp
        Try

            If (e.KeyCode = Keys.Enter) Then

                Me.value = Me.TxtInput.Text
                Me.DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()

            End If

        Catch ex As Exception
            ' Errors are queued as messages tagged with the handler name instead of being thrown.
            _Definitions.queueMessages.Enqueue(New BradeDex.Message("FrmInputBox.TxtInput_KeyUp: " & ex.Message))
        End Try
    End Sub

End Class
