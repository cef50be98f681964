<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImpresora
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer
    Private mainMenu1 As System.Windows.Forms.MainMenu

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.mainMenu1 = New System.Windows.Forms.MainMenu()
        Me.MIGuardar = New System.Windows.Forms.MenuItem()
        Me.MICancelar = New System.Windows.Forms.MenuItem()
        Me.LblNombre = New System.Windows.Forms.Label()
        Me.TxtNombre = New System.Windows.Forms.TextBox()
        Me.LblDriver = New System.Windows.Forms.Label()
        Me.CmbDriver = New System.Windows.Forms.ComboBox()
        Me.LblTipoPuerto = New System.Windows.Forms.Label()
        Me.CmbTipoPuerto = New System.Windows.Forms.ComboBox()
        Me.LblPuerto = New System.Windows.Forms.Label()
        Me.TxtPuerto = New System.Windows.Forms.TextBox()
        Me.LblPageWidth = New System.Windows.Forms.Label()
        Me.TxtPageWidth = New System.Windows.Forms.TextBox()
        Me.ChkPredeterminada = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'mainMenu1
        '
        Me.mainMenu1.MenuItems.Add(Me.MIGuardar)
        Me.mainMenu1.MenuItems.Add(Me.MICancelar)
        '
        'MIGuardar
        '
        Me.MIGuardar.Text = "Guardar"
        '
        'MICancelar
        '
        Me.MICancelar.Text = "Cancelar"
        '
        'LblNombre
        '
        Me.LblNombre.Location = New System.Drawing.Point(3, 10)
        Me.LblNombre.Name = "LblNombre"
        Me.LblNombre.Size = New System.Drawing.Size(76, 20)
        Me.LblNombre.Text = "Nombre"
        '
        'TxtNombre
        '
        Me.TxtNombre.Location = New System.Drawing.Point(82, 8)
        Me.TxtNombre.Name = "TxtNombre"
        Me.TxtNombre.Size = New System.Drawing.Size(150, 21)
        Me.TxtNombre.TabIndex = 0
        '
        'LblDriver
        '
        Me.LblDriver.Location = New System.Drawing.Point(3, 36)
        Me.LblDriver.Name = "LblDriver"
        Me.LblDriver.Size = New System.Drawing.Size(76, 20)
        Me.LblDriver.Text = "Driver"
        '
        'CmbDriver
        '
        Me.CmbDriver.Location = New System.Drawing.Point(82, 34)
        Me.CmbDriver.Name = "CmbDriver"
        Me.CmbDriver.Size = New System.Drawing.Size(150, 21)
        Me.CmbDriver.TabIndex = 1
        Me.CmbDriver.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbDriver.Items.AddRange(New Object() {"CFPrinterASCII", "Honeywell"})
        '
        'LblTipoPuerto
        '
        Me.LblTipoPuerto.Location = New System.Drawing.Point(3, 62)
        Me.LblTipoPuerto.Name = "LblTipoPuerto"
        Me.LblTipoPuerto.Size = New System.Drawing.Size(76, 20)
        Me.LblTipoPuerto.Text = "Tipo puerto"
        '
        'CmbTipoPuerto
        '
        Me.CmbTipoPuerto.Location = New System.Drawing.Point(82, 60)
        Me.CmbTipoPuerto.Name = "CmbTipoPuerto"
        Me.CmbTipoPuerto.Size = New System.Drawing.Size(150, 21)
        Me.CmbTipoPuerto.TabIndex = 2
        Me.CmbTipoPuerto.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbTipoPuerto.Items.AddRange(New Object() {"IrDA", "Bluetooth"})
        '
        'LblPuerto
        '
        Me.LblPuerto.Location = New System.Drawing.Point(3, 88)
        Me.LblPuerto.Name = "LblPuerto"
        Me.LblPuerto.Size = New System.Drawing.Size(76, 20)
        Me.LblPuerto.Text = "Puerto"
        '
        'TxtPuerto
        '
        Me.TxtPuerto.Location = New System.Drawing.Point(82, 86)
        Me.TxtPuerto.Name = "TxtPuerto"
        Me.TxtPuerto.Size = New System.Drawing.Size(150, 21)
        Me.TxtPuerto.TabIndex = 3
        '
        'LblPageWidth
        '
        Me.LblPageWidth.Location = New System.Drawing.Point(3, 114)
        Me.LblPageWidth.Name = "LblPageWidth"
        Me.LblPageWidth.Size = New System.Drawing.Size(76, 20)
        Me.LblPageWidth.Text = "Ancho"
        '
        'TxtPageWidth
        '
        Me.TxtPageWidth.Location = New System.Drawing.Point(82, 112)
        Me.TxtPageWidth.Name = "TxtPageWidth"
        Me.TxtPageWidth.Size = New System.Drawing.Size(150, 21)
        Me.TxtPageWidth.TabIndex = 4
        '
        'ChkPredeterminada
        '
        Me.ChkPredeterminada.Location = New System.Drawing.Point(82, 138)
        Me.ChkPredeterminada.Name = "ChkPredeterminada"
        Me.ChkPredeterminada.Size = New System.Drawing.Size(150, 20)
        Me.ChkPredeterminada.TabIndex = 5
        Me.ChkPredeterminada.Text = "Predeterminada"
        '
        'frmImpresora
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.ControlBox = False
        Me.Controls.Add(Me.ChkPredeterminada)
        Me.Controls.Add(Me.TxtNombre)
        Me.Controls.Add(Me.LblNombre)
        Me.Controls.Add(Me.CmbDriver)
        Me.Controls.Add(Me.LblDriver)
        Me.Controls.Add(Me.CmbTipoPuerto)
        Me.Controls.Add(Me.LblTipoPuerto)
        Me.Controls.Add(Me.TxtPuerto)
        Me.Controls.Add(Me.LblPuerto)
        Me.Controls.Add(Me.TxtPageWidth)
        Me.Controls.Add(Me.LblPageWidth)
        Me.Menu = Me.mainMenu1
        Me.Name = "frmImpresora"
        Me.Text = "Impresora"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents MIGuardar As System.Windows.Forms.MenuItem
    Friend WithEvents MICancelar As System.Windows.Forms.MenuItem
    Friend WithEvents LblNombre As System.Windows.Forms.Label
    Friend WithEvents TxtNombre As System.Windows.Forms.TextBox
    Friend WithEvents LblDriver As System.Windows.Forms.Label
    Friend WithEvents CmbDriver As System.Windows.Forms.ComboBox
    Friend WithEvents LblTipoPuerto As System.Windows.Forms.Label
    Friend WithEvents CmbTipoPuerto As System.Windows.Forms.ComboBox
    Friend WithEvents LblPuerto As System.Windows.Forms.Label
    Friend WithEvents TxtPuerto As System.Windows.Forms.TextBox
    Friend WithEvents LblPageWidth As System.Windows.Forms.Label
    Friend WithEvents TxtPageWidth As System.Windows.Forms.TextBox
    Friend WithEvents ChkPredeterminada As System.Windows.Forms.CheckBox
End Class
