<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmOptions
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
    Private MainMenu As System.Windows.Forms.MainMenu

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmOptions))
        Me.MainMenu = New System.Windows.Forms.MainMenu()
        Me.MIMenu = New System.Windows.Forms.MenuItem()
        Me.MIOk = New System.Windows.Forms.MenuItem()
        Me.MenuItem2 = New System.Windows.Forms.MenuItem()
        Me.MICancel = New System.Windows.Forms.MenuItem()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPageAplicacion = New System.Windows.Forms.TabPage()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.RbtnIrDA = New System.Windows.Forms.RadioButton()
        Me.chkInfoOnline = New System.Windows.Forms.CheckBox()
        Me.RbtnBluetooth = New System.Windows.Forms.RadioButton()
        Me.ChkFindUpdates = New System.Windows.Forms.CheckBox()
        Me.LblImpresora = New System.Windows.Forms.Label()
        Me.LblVersionApp = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.TabPageBateria = New System.Windows.Forms.TabPage()
        Me.PBBackUpBatery = New System.Windows.Forms.ProgressBar()
        Me.PBMainBatery = New System.Windows.Forms.ProgressBar()
        Me.LblBackUpBatery = New System.Windows.Forms.Label()
        Me.LblMainBatery = New System.Windows.Forms.Label()
        Me.LblMainMin = New System.Windows.Forms.Label()
        Me.LblBackUpMin = New System.Windows.Forms.Label()
        Me.LblMainStatus = New System.Windows.Forms.Label()
        Me.LblBackUpStatus = New System.Windows.Forms.Label()
        Me.TabPageRed = New System.Windows.Forms.TabPage()
        Me.LblTestConnection = New System.Windows.Forms.Label()
        Me.BtnTestConnection = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TxtEndPoint = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.RBtnWiFi = New System.Windows.Forms.RadioButton()
        Me.RBtnGPRS = New System.Windows.Forms.RadioButton()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.TabPagePrinters = New System.Windows.Forms.TabPage()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.ContextMenuPrinter = New System.Windows.Forms.ContextMenu()
        Me.MIPredeterminada = New System.Windows.Forms.MenuItem()
        Me.MenuItem6 = New System.Windows.Forms.MenuItem()
        Me.MIPaginaPrueba = New System.Windows.Forms.MenuItem()
        Me.MIEliminar = New System.Windows.Forms.MenuItem()
        Me.MenuItem5 = New System.Windows.Forms.MenuItem()
        Me.MIPropiedades = New System.Windows.Forms.MenuItem()
        Me.ImageList1 = New System.Windows.Forms.ImageList()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.BtnAgregar = New System.Windows.Forms.Button()
        Me.TimerBatery = New System.Windows.Forms.Timer()
        Me.TabControl1.SuspendLayout()
        Me.TabPageAplicacion.SuspendLayout()
        Me.TabPageBateria.SuspendLayout()
        Me.TabPageRed.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.TabPagePrinters.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'MainMenu
        '
        Me.MainMenu.MenuItems.Add(Me.MIMenu)
        '
        'MIMenu
        '
        Me.MIMenu.MenuItems.Add(Me.MIOk)
        Me.MIMenu.MenuItems.Add(Me.MenuItem2)
        Me.MIMenu.MenuItems.Add(Me.MICancel)
        Me.MIMenu.Text = "Menu"
        '
        'MIOk
        '
        Me.MIOk.Text = "Guardar"
        '
        'MenuItem2
        '
        Me.MenuItem2.Text = "-"
        '
        'MICancel
        '
        Me.MICancel.Text = "Atras"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPageAplicacion)
        Me.TabControl1.Controls.Add(Me.TabPageBateria)
        Me.TabControl1.Controls.Add(Me.TabPageRed)
        Me.TabControl1.Controls.Add(Me.TabPagePrinters)
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(240, 166)
        Me.TabControl1.TabIndex = 1
        '
        'TabPageAplicacion
        '
        Me.TabPageAplicacion.Controls.Add(Me.Label19)
        Me.TabPageAplicacion.Controls.Add(Me.Label17)
        Me.TabPageAplicacion.Controls.Add(Me.Label15)
        Me.TabPageAplicacion.Controls.Add(Me.RbtnIrDA)
        Me.TabPageAplicacion.Controls.Add(Me.chkInfoOnline)
        Me.TabPageAplicacion.Controls.Add(Me.RbtnBluetooth)
        Me.TabPageAplicacion.Controls.Add(Me.ChkFindUpdates)
        Me.TabPageAplicacion.Controls.Add(Me.LblImpresora)
        Me.TabPageAplicacion.Controls.Add(Me.LblVersionApp)
        Me.TabPageAplicacion.Controls.Add(Me.Label8)
        Me.TabPageAplicacion.Controls.Add(Me.Label12)
        Me.TabPageAplicacion.Controls.Add(Me.Label18)
        Me.TabPageAplicacion.Location = New System.Drawing.Point(0, 0)
        Me.TabPageAplicacion.Name = "TabPageAplicacion"
        Me.TabPageAplicacion.Size = New System.Drawing.Size(240, 143)
        Me.TabPageAplicacion.Text = "Aplicacion"
        '
        'Label19
        '
        Me.Label19.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label19.Location = New System.Drawing.Point(44, -2)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(193, 15)
        Me.Label19.Text = "__________________________________"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label17
        '
        Me.Label17.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label17.Location = New System.Drawing.Point(3, 73)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(42, 15)
        Me.Label17.Text = "General"
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label15.Location = New System.Drawing.Point(43, 71)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(196, 13)
        Me.Label15.Text = "__________________________________"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'RbtnIrDA
        '
        Me.RbtnIrDA.Enabled = False
        Me.RbtnIrDA.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.RbtnIrDA.Location = New System.Drawing.Point(14, 50)
        Me.RbtnIrDA.Name = "RbtnIrDA"
        Me.RbtnIrDA.Size = New System.Drawing.Size(45, 20)
        Me.RbtnIrDA.TabIndex = 46
        Me.RbtnIrDA.Text = "IrDA"
        '
        'chkInfoOnline
        '
        Me.chkInfoOnline.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.chkInfoOnline.Location = New System.Drawing.Point(14, 88)
        Me.chkInfoOnline.Name = "chkInfoOnline"
        Me.chkInfoOnline.Size = New System.Drawing.Size(186, 19)
        Me.chkInfoOnline.TabIndex = 43
        Me.chkInfoOnline.Text = "Trabajar sin conexion"
        '
        'RbtnBluetooth
        '
        Me.RbtnBluetooth.Enabled = False
        Me.RbtnBluetooth.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.RbtnBluetooth.Location = New System.Drawing.Point(65, 50)
        Me.RbtnBluetooth.Name = "RbtnBluetooth"
        Me.RbtnBluetooth.Size = New System.Drawing.Size(70, 20)
        Me.RbtnBluetooth.TabIndex = 45
        Me.RbtnBluetooth.Text = "Bluetooth"
        '
        'ChkFindUpdates
        '
        Me.ChkFindUpdates.Checked = True
        Me.ChkFindUpdates.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkFindUpdates.Enabled = False
        Me.ChkFindUpdates.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.ChkFindUpdates.Location = New System.Drawing.Point(14, 106)
        Me.ChkFindUpdates.Name = "ChkFindUpdates"
        Me.ChkFindUpdates.Size = New System.Drawing.Size(224, 20)
        Me.ChkFindUpdates.TabIndex = 44
        Me.ChkFindUpdates.Text = "Buscar actualizaciones automaticamente"
        '
        'LblImpresora
        '
        Me.LblImpresora.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.LblImpresora.Location = New System.Drawing.Point(3, 34)
        Me.LblImpresora.Name = "LblImpresora"
        Me.LblImpresora.Size = New System.Drawing.Size(56, 19)
        Me.LblImpresora.Text = "Impresora"
        '
        'LblVersionApp
        '
        Me.LblVersionApp.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.LblVersionApp.Location = New System.Drawing.Point(68, 16)
        Me.LblVersionApp.Name = "LblVersionApp"
        Me.LblVersionApp.Size = New System.Drawing.Size(50, 15)
        Me.LblVersionApp.Text = "0.0.0.0"
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label8.Location = New System.Drawing.Point(14, 16)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(58, 15)
        Me.Label8.Text = "Aplicacion"
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label12.Location = New System.Drawing.Point(54, 32)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(185, 19)
        Me.Label12.Text = "__________________________________"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label18
        '
        Me.Label18.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label18.Location = New System.Drawing.Point(3, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(40, 15)
        Me.Label18.Text = "Version"
        '
        'TabPageBateria
        '
        Me.TabPageBateria.Controls.Add(Me.PBBackUpBatery)
        Me.TabPageBateria.Controls.Add(Me.PBMainBatery)
        Me.TabPageBateria.Controls.Add(Me.LblBackUpBatery)
        Me.TabPageBateria.Controls.Add(Me.LblMainBatery)
        Me.TabPageBateria.Controls.Add(Me.LblMainMin)
        Me.TabPageBateria.Controls.Add(Me.LblBackUpMin)
        Me.TabPageBateria.Controls.Add(Me.LblMainStatus)
        Me.TabPageBateria.Controls.Add(Me.LblBackUpStatus)
        Me.TabPageBateria.Location = New System.Drawing.Point(0, 0)
        Me.TabPageBateria.Name = "TabPageBateria"
        Me.TabPageBateria.Size = New System.Drawing.Size(232, 140)
        Me.TabPageBateria.Text = "Bateria"
        '
        'PBBackUpBatery
        '
        Me.PBBackUpBatery.Location = New System.Drawing.Point(32, 83)
        Me.PBBackUpBatery.Name = "PBBackUpBatery"
        Me.PBBackUpBatery.Size = New System.Drawing.Size(158, 22)
        '
        'PBMainBatery
        '
        Me.PBMainBatery.Location = New System.Drawing.Point(32, 30)
        Me.PBMainBatery.Name = "PBMainBatery"
        Me.PBMainBatery.Size = New System.Drawing.Size(158, 22)
        '
        'LblBackUpBatery
        '
        Me.LblBackUpBatery.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.LblBackUpBatery.Location = New System.Drawing.Point(3, 62)
        Me.LblBackUpBatery.Name = "LblBackUpBatery"
        Me.LblBackUpBatery.Size = New System.Drawing.Size(124, 20)
        Me.LblBackUpBatery.Text = "Bateria de Respaldo"
        '
        'LblMainBatery
        '
        Me.LblMainBatery.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.LblMainBatery.Location = New System.Drawing.Point(3, 9)
        Me.LblMainBatery.Name = "LblMainBatery"
        Me.LblMainBatery.Size = New System.Drawing.Size(100, 20)
        Me.LblMainBatery.Text = "Bateria Principal"
        '
        'LblMainMin
        '
        Me.LblMainMin.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LblMainMin.Location = New System.Drawing.Point(18, 34)
        Me.LblMainMin.Name = "LblMainMin"
        Me.LblMainMin.Size = New System.Drawing.Size(20, 20)
        Me.LblMainMin.Text = "0"
        '
        'LblBackUpMin
        '
        Me.LblBackUpMin.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LblBackUpMin.Location = New System.Drawing.Point(18, 87)
        Me.LblBackUpMin.Name = "LblBackUpMin"
        Me.LblBackUpMin.Size = New System.Drawing.Size(20, 20)
        Me.LblBackUpMin.Text = "0"
        '
        'LblMainStatus
        '
        Me.LblMainStatus.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LblMainStatus.Location = New System.Drawing.Point(193, 34)
        Me.LblMainStatus.Name = "LblMainStatus"
        Me.LblMainStatus.Size = New System.Drawing.Size(42, 20)
        Me.LblMainStatus.Text = "0"
        '
        'LblBackUpStatus
        '
        Me.LblBackUpStatus.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LblBackUpStatus.Location = New System.Drawing.Point(193, 87)
        Me.LblBackUpStatus.Name = "LblBackUpStatus"
        Me.LblBackUpStatus.Size = New System.Drawing.Size(42, 20)
        Me.LblBackUpStatus.Text = "0"
        '
        'TabPageRed
        '
        Me.TabPageRed.Controls.Add(Me.LblTestConnection)
        Me.TabPageRed.Controls.Add(Me.BtnTestConnection)
        Me.TabPageRed.Controls.Add(Me.Label3)
        Me.TabPageRed.Controls.Add(Me.TxtEndPoint)
        Me.TabPageRed.Controls.Add(Me.Label1)
        Me.TabPageRed.Controls.Add(Me.Label2)
        Me.TabPageRed.Controls.Add(Me.Panel1)
        Me.TabPageRed.Location = New System.Drawing.Point(0, 0)
        Me.TabPageRed.Name = "TabPageRed"
        Me.TabPageRed.Size = New System.Drawing.Size(232, 140)
        Me.TabPageRed.Text = "Red"
        '
        'LblTestConnection
        '
        Me.LblTestConnection.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.LblTestConnection.Location = New System.Drawing.Point(65, 111)
        Me.LblTestConnection.Name = "LblTestConnection"
        Me.LblTestConnection.Size = New System.Drawing.Size(172, 32)
        Me.LblTestConnection.Text = "Test Succedded"
        '
        'BtnTestConnection
        '
        Me.BtnTestConnection.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.BtnTestConnection.Location = New System.Drawing.Point(65, 88)
        Me.BtnTestConnection.Name = "BtnTestConnection"
        Me.BtnTestConnection.Size = New System.Drawing.Size(107, 20)
        Me.BtnTestConnection.TabIndex = 9
        Me.BtnTestConnection.Text = "Probar Conexion"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label3.Location = New System.Drawing.Point(3, 64)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(56, 17)
        Me.Label3.Text = "EndPoint"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtEndPoint
        '
        Me.TxtEndPoint.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.TxtEndPoint.Location = New System.Drawing.Point(65, 63)
        Me.TxtEndPoint.Name = "TxtEndPoint"
        Me.TxtEndPoint.Size = New System.Drawing.Size(172, 19)
        Me.TxtEndPoint.TabIndex = 5
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label1.Location = New System.Drawing.Point(2, 44)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(76, 19)
        Me.Label1.Text = "Servicios Web"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label2.Location = New System.Drawing.Point(73, 42)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(165, 19)
        Me.Label2.Text = "__________________________________"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label13)
        Me.Panel1.Controls.Add(Me.RBtnWiFi)
        Me.Panel1.Controls.Add(Me.RBtnGPRS)
        Me.Panel1.Controls.Add(Me.Label14)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(232, 39)
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label13.Location = New System.Drawing.Point(29, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(208, 15)
        Me.Label13.Text = "__________________________________"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'RBtnWiFi
        '
        Me.RBtnWiFi.Checked = True
        Me.RBtnWiFi.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.RBtnWiFi.Location = New System.Drawing.Point(14, 18)
        Me.RBtnWiFi.Name = "RBtnWiFi"
        Me.RBtnWiFi.Size = New System.Drawing.Size(45, 20)
        Me.RBtnWiFi.TabIndex = 38
        Me.RBtnWiFi.Text = "WiFi"
        '
        'RBtnGPRS
        '
        Me.RBtnGPRS.Enabled = False
        Me.RBtnGPRS.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.RBtnGPRS.Location = New System.Drawing.Point(65, 18)
        Me.RBtnGPRS.Name = "RBtnGPRS"
        Me.RBtnGPRS.Size = New System.Drawing.Size(70, 20)
        Me.RBtnGPRS.TabIndex = 37
        Me.RBtnGPRS.TabStop = False
        Me.RBtnGPRS.Text = "GPRS"
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label14.Location = New System.Drawing.Point(3, 2)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(40, 15)
        Me.Label14.Text = "Red"
        '
        'TabPagePrinters
        '
        Me.TabPagePrinters.Controls.Add(Me.ListView1)
        Me.TabPagePrinters.Controls.Add(Me.Panel2)
        Me.TabPagePrinters.Location = New System.Drawing.Point(0, 0)
        Me.TabPagePrinters.Name = "TabPagePrinters"
        Me.TabPagePrinters.Size = New System.Drawing.Size(232, 140)
        Me.TabPagePrinters.Text = "Impresoras"
        '
        'ListView1
        '
        Me.ListView1.ContextMenu = Me.ContextMenuPrinter
        Me.ListView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListView1.LargeImageList = Me.ImageList1
        Me.ListView1.Location = New System.Drawing.Point(0, 23)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(232, 117)
        Me.ListView1.TabIndex = 5
        '
        'ContextMenuPrinter
        '
        Me.ContextMenuPrinter.MenuItems.Add(Me.MIPredeterminada)
        Me.ContextMenuPrinter.MenuItems.Add(Me.MenuItem6)
        Me.ContextMenuPrinter.MenuItems.Add(Me.MIPaginaPrueba)
        Me.ContextMenuPrinter.MenuItems.Add(Me.MIEliminar)
        Me.ContextMenuPrinter.MenuItems.Add(Me.MenuItem5)
        Me.ContextMenuPrinter.MenuItems.Add(Me.MIPropiedades)
        '
        'MIPredeterminada
        '
        Me.MIPredeterminada.Text = "Predeterminada"
        '
        'MenuItem6
        '
        Me.MenuItem6.Text = "-"
        '
        'MIPaginaPrueba
        '
        Me.MIPaginaPrueba.Text = "Pagina de prueba"
        '
        'MIEliminar
        '
        Me.MIEliminar.Text = "Eliminar"
        '
        'MenuItem5
        '
        Me.MenuItem5.Text = "-"
        '
        'MIPropiedades
        '
        Me.MIPropiedades.Text = "Propiedades"
        '
        'ImageList1
        '
        Me.ImageList1.ImageSize = New System.Drawing.Size(64, 64)
        Me.ImageList1.Images.Clear()
        Me.ImageList1.Images.Add(CType(resources.GetObject("resource"), System.Drawing.Image))
        Me.ImageList1.Images.Add(CType(resources.GetObject("resource1"), System.Drawing.Image))
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.BtnAgregar)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(232, 23)
        '
        'BtnAgregar
        '
        Me.BtnAgregar.BackColor = System.Drawing.Color.White
        Me.BtnAgregar.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.BtnAgregar.Location = New System.Drawing.Point(0, 1)
        Me.BtnAgregar.Name = "BtnAgregar"
        Me.BtnAgregar.Size = New System.Drawing.Size(153, 20)
        Me.BtnAgregar.TabIndex = 0
        Me.BtnAgregar.Text = "Agregar una impresora"
        '
        'TimerBatery
        '
        Me.TimerBatery.Interval = 1000
        '
        'FrmOptions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.ControlBox = False
        Me.Controls.Add(Me.TabControl1)
        Me.KeyPreview = True
        Me.Menu = Me.MainMenu
        Me.Name = "FrmOptions"
        Me.Text = "Wms"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPageAplicacion.ResumeLayout(False)
        Me.TabPageBateria.ResumeLayout(False)
        Me.TabPageRed.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.TabPagePrinters.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents MIMenu As System.Windows.Forms.MenuItem
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPageBateria As System.Windows.Forms.TabPage
    Friend WithEvents TabPageAplicacion As System.Windows.Forms.TabPage
    Friend WithEvents PBBackUpBatery As System.Windows.Forms.ProgressBar
    Friend WithEvents PBMainBatery As System.Windows.Forms.ProgressBar
    Friend WithEvents LblBackUpBatery As System.Windows.Forms.Label
    Friend WithEvents LblMainBatery As System.Windows.Forms.Label
    Friend WithEvents LblMainMin As System.Windows.Forms.Label
    Friend WithEvents LblBackUpMin As System.Windows.Forms.Label
    Friend WithEvents LblMainStatus As System.Windows.Forms.Label
    Friend WithEvents LblBackUpStatus As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents RbtnIrDA As System.Windows.Forms.RadioButton
    Friend WithEvents chkInfoOnline As System.Windows.Forms.CheckBox
    Friend WithEvents RbtnBluetooth As System.Windows.Forms.RadioButton
    Friend WithEvents ChkFindUpdates As System.Windows.Forms.CheckBox
    Friend WithEvents LblImpresora As System.Windows.Forms.Label
    Friend WithEvents LblVersionApp As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents TimerBatery As System.Windows.Forms.Timer
    Friend WithEvents MIOk As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents MICancel As System.Windows.Forms.MenuItem
    Friend WithEvents TabPageRed As System.Windows.Forms.TabPage
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents RBtnWiFi As System.Windows.Forms.RadioButton
    Friend WithEvents RBtnGPRS As System.Windows.Forms.RadioButton
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents TabPagePrinters As System.Windows.Forms.TabPage
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents BtnAgregar As System.Windows.Forms.Button
    Friend WithEvents ContextMenuPrinter As System.Windows.Forms.ContextMenu
    Friend WithEvents MIPredeterminada As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
    Friend WithEvents MIPaginaPrueba As System.Windows.Forms.MenuItem
    Friend WithEvents MIEliminar As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents MIPropiedades As System.Windows.Forms.MenuItem
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TxtEndPoint As System.Windows.Forms.TextBox
    Friend WithEvents LblTestConnection As System.Windows.Forms.Label
    Friend WithEvents BtnTestConnection As System.Windows.Forms.Button
End Class
