<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmUpdate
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
    'Se puede modificar utilizando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmUpdate))
        Me.mainMenu1 = New System.Windows.Forms.MainMenu()
        Me.MIAtras = New System.Windows.Forms.MenuItem()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.BtnInstalar = New System.Windows.Forms.Button()
        Me.LblInfo = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.PanelProgress = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ProgressBarParcial = New System.Windows.Forms.ProgressBar()
        Me.LblEstado = New System.Windows.Forms.Label()
        Me.TimerUpdate = New System.Windows.Forms.Timer()
        Me.Panel2.SuspendLayout()
        Me.PanelProgress.SuspendLayout()
        Me.SuspendLayout()
        '
        'mainMenu1
        '
        Me.mainMenu1.MenuItems.Add(Me.MIAtras)
        '
        'MIAtras
        '
        Me.MIAtras.Text = "Atras"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.BtnInstalar)
        Me.Panel2.Controls.Add(Me.LblInfo)
        Me.Panel2.Controls.Add(Me.PictureBox1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(240, 116)
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 13.0!, System.Drawing.FontStyle.Regular)
        Me.Label1.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label1.Location = New System.Drawing.Point(3, -2)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(234, 17)
        Me.Label1.Text = "BradeDex Update"
        '
        'BtnInstalar
        '
        Me.BtnInstalar.Location = New System.Drawing.Point(101, 75)
        Me.BtnInstalar.Name = "BtnInstalar"
        Me.BtnInstalar.Size = New System.Drawing.Size(74, 20)
        Me.BtnInstalar.TabIndex = 55
        Me.BtnInstalar.Text = "Instalar"
        Me.BtnInstalar.Visible = False
        '
        'LblInfo
        '
        Me.LblInfo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LblInfo.Location = New System.Drawing.Point(88, 39)
        Me.LblInfo.Name = "LblInfo"
        Me.LblInfo.Size = New System.Drawing.Size(148, 30)
        Me.LblInfo.Text = "No hay actualizaciones disponibles"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(3, 19)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(92, 95)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'PanelProgress
        '
        Me.PanelProgress.BackColor = System.Drawing.Color.White
        Me.PanelProgress.Controls.Add(Me.Label3)
        Me.PanelProgress.Controls.Add(Me.ProgressBarParcial)
        Me.PanelProgress.Controls.Add(Me.LblEstado)
        Me.PanelProgress.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelProgress.Location = New System.Drawing.Point(0, 116)
        Me.PanelProgress.Name = "PanelProgress"
        Me.PanelProgress.Size = New System.Drawing.Size(240, 45)
        Me.PanelProgress.Visible = False
        '
        'Label3
        '
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label3.Location = New System.Drawing.Point(0, 44)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(240, 2)
        '
        'ProgressBarParcial
        '
        Me.ProgressBarParcial.Dock = System.Windows.Forms.DockStyle.Top
        Me.ProgressBarParcial.Location = New System.Drawing.Point(0, 28)
        Me.ProgressBarParcial.Name = "ProgressBarParcial"
        Me.ProgressBarParcial.Size = New System.Drawing.Size(240, 16)
        '
        'LblEstado
        '
        Me.LblEstado.Dock = System.Windows.Forms.DockStyle.Top
        Me.LblEstado.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.LblEstado.Location = New System.Drawing.Point(0, 0)
        Me.LblEstado.Name = "LblEstado"
        Me.LblEstado.Size = New System.Drawing.Size(240, 28)
        '
        'TimerUpdate
        '
        Me.TimerUpdate.Interval = 1000
        '
        'FrmUpdate
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.ControlBox = False
        Me.Controls.Add(Me.PanelProgress)
        Me.Controls.Add(Me.Panel2)
        Me.Menu = Me.mainMenu1
        Me.Name = "FrmUpdate"
        Me.Text = "Wms"
        Me.Panel2.ResumeLayout(False)
        Me.PanelProgress.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents MIAtras As System.Windows.Forms.MenuItem
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents BtnInstalar As System.Windows.Forms.Button
    Friend WithEvents LblInfo As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PanelProgress As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TimerUpdate As System.Windows.Forms.Timer
    Friend WithEvents ProgressBarParcial As System.Windows.Forms.ProgressBar
    Friend WithEvents LblEstado As System.Windows.Forms.Label
End Class
