<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmMenuPrincipal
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

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.mainMenu1 = New System.Windows.Forms.MainMenu()
        Me.MICerrarSesion = New System.Windows.Forms.MenuItem()
        Me.SuspendLayout()
        '
        'mainMenu1
        '
        Me.mainMenu1.MenuItems.Add(Me.MICerrarSesion)
        '
        'MICerrarSesion
        '
        Me.MICerrarSesion.Text = "Cerrar Sesion"
        '
        'FrmMenuPrincipal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.ControlBox = False
        Me.KeyPreview = True
        Me.Menu = Me.mainMenu1
        Me.Name = "FrmMenuPrincipal"
        Me.Text = "Wms"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents MICerrarSesion As System.Windows.Forms.MenuItem
    Public WithEvents BtnTasks As BradeDex.ImageButton
    Public WithEvents BtnInventory As BradeDex.ImageButton
    Public WithEvents BtnSync As BradeDex.ImageButton
    Public WithEvents BtnOptions As BradeDex.ImageButton
    Public WithEvents BtnUpdates As BradeDex.ImageButton
    Public WithEvents BtnHelp As BradeDex.ImageButton

End Class
