''' <summary>
''' Dialog that adds a printer or edits one, and keeps it in the local database through SQLClient.
''' The name identifies the printer, so it cannot be changed while editing.
''' </summary>
Public Class frmImpresora

    Public Enum ActionForm
        Agregar = 0
        Editar = 1
    End Enum

    ''' <summary>
    ''' Set once in the constructor, it decides whether Save updates the printer or adds it.
    ''' </summary>
    Private Action As ActionForm
    Private ServiceLocal As New SQLClient()

    Public Sub New(ByVal action As ActionForm, ByVal printer As PmImpresoraBE)
        InitializeComponent()
        Me.Text = My.Resources.MobileLang.AppName
        Me.Action = action
        ' Both lists start on their first item, so a new printer always has a driver and a port
        ' type. When editing, the stored values are selected over those defaults.
        CmbDriver.SelectedIndex = 0
        CmbTipoPuerto.SelectedIndex = 0
        If action = ActionForm.Editar Then
            TxtNombre.Text = printer.nombre
            ' The name identifies the printer, so it stays fixed while editing.
            TxtNombre.ReadOnly = True
            CmbDriver.SelectedItem = printer.driver
            CmbTipoPuerto.SelectedItem = printer.tipoPuerto
            TxtPuerto.Text = printer.puerto
            TxtPageWidth.Text = CStr(printer.PageWidth)
            ChkPredeterminada.Checked = (printer.predeterminada = "S")
        End If
    End Sub

    Private Sub MIGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MIGuardar.Click
        Try
            Dim width As Integer
            If TxtNombre.Text.Trim = "" Then
                MessageBox.Show("Ingrese el nombre de la impresora", "Impresora", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                Exit Sub
            End If
            ' TryParse rejects empty or non-numeric text, and the check also refuses zero or less:
            ' "0" and "-5" are refused, "32" is accepted.
            If Not Integer.TryParse(TxtPageWidth.Text.Trim, width) OrElse width <= 0 Then
                MessageBox.Show("Ingrese el ancho de pagina", "Impresora", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                Exit Sub
            End If

            ' Default is kept as "S" or "N", and the lists' visible text is stored as the driver
            ' and port type; Printing picks its driver by comparing the driver with "Honeywell".
            Dim printer As New PmImpresoraBE(TxtNombre.Text.Trim, CmbDriver.Text, CmbTipoPuerto.Text, TxtPuerto.Text.Trim, width, If(ChkPredeterminada.Checked, "S", "N"))
            If Action = ActionForm.Editar Then
                ServiceLocal.UpdatePrinter(printer)
            Else
                ServiceLocal.AddPrinter(printer)
            End If
            ' OK is set only after the save succeeds. An exception from SQLClient shows its
            ' message and leaves the dialog open with what was typed.
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    Private Sub MICancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MICancelar.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
