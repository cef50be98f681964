<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class StockCurrentFrm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Private mainMenu1 As System.Windows.Forms.MainMenu

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.mainMenu1 = New System.Windows.Forms.MainMenu()
        Me.MitBackForm = New System.Windows.Forms.MenuItem()
        Me.MITSelect = New System.Windows.Forms.MenuItem()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtCriteria = New System.Windows.Forms.TextBox()
        Me.PanelForm = New System.Windows.Forms.Panel()
        Me.TxtUdm = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TxtCategory = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TxtStock = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TxtPrice = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TxtName = New System.Windows.Forms.TextBox()
        Me.TxtReference = New System.Windows.Forms.TextBox()
        Me.TxtCode = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TctData = New System.Windows.Forms.TabControl()
        Me.TabPageList = New System.Windows.Forms.TabPage()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.LblRecordsCount = New System.Windows.Forms.Label()
        Me.DataGrid1 = New System.Windows.Forms.DataGrid()
        Me.TabPageForm = New System.Windows.Forms.TabPage()
        Me.Panel2.SuspendLayout()
        Me.PanelForm.SuspendLayout()
        Me.TctData.SuspendLayout()
        Me.TabPageList.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.TabPageForm.SuspendLayout()
        Me.SuspendLayout()
        '
        'mainMenu1
        '
        Me.mainMenu1.MenuItems.Add(Me.MitBackForm)
        Me.mainMenu1.MenuItems.Add(Me.MITSelect)
        '
        'MitBackForm
        '
        Me.MitBackForm.Text = "Atras"
        '
        'MITSelect
        '
        Me.MITSelect.Enabled = False
        Me.MITSelect.Text = "Seleccionar"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.TxtCriteria)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(240, 24)
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Italic)
        Me.Label1.Location = New System.Drawing.Point(0, 3)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 19)
        Me.Label1.Text = "Buscar"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtCriteria
        '
        Me.TxtCriteria.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.TxtCriteria.Location = New System.Drawing.Point(82, 2)
        Me.TxtCriteria.Name = "TxtCriteria"
        Me.TxtCriteria.Size = New System.Drawing.Size(157, 19)
        Me.TxtCriteria.TabIndex = 1
        '
        'PanelForm
        '
        Me.PanelForm.Controls.Add(Me.TxtUdm)
        Me.PanelForm.Controls.Add(Me.Label8)
        Me.PanelForm.Controls.Add(Me.TxtCategory)
        Me.PanelForm.Controls.Add(Me.Label7)
        Me.PanelForm.Controls.Add(Me.TxtStock)
        Me.PanelForm.Controls.Add(Me.Label5)
        Me.PanelForm.Controls.Add(Me.TxtPrice)
        Me.PanelForm.Controls.Add(Me.Label3)
        Me.PanelForm.Controls.Add(Me.TxtName)
        Me.PanelForm.Controls.Add(Me.TxtReference)
        Me.PanelForm.Controls.Add(Me.TxtCode)
        Me.PanelForm.Controls.Add(Me.Label6)
        Me.PanelForm.Controls.Add(Me.Label4)
        Me.PanelForm.Controls.Add(Me.Label2)
        Me.PanelForm.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelForm.Location = New System.Drawing.Point(0, 0)
        Me.PanelForm.Name = "PanelForm"
        Me.PanelForm.Size = New System.Drawing.Size(232, 185)
        '
        'TxtUdm
        '
        Me.TxtUdm.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.TxtUdm.Location = New System.Drawing.Point(82, 153)
        Me.TxtUdm.Name = "TxtUdm"
        Me.TxtUdm.ReadOnly = True
        Me.TxtUdm.Size = New System.Drawing.Size(157, 19)
        Me.TxtUdm.TabIndex = 20
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label8.Location = New System.Drawing.Point(0, 155)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(80, 19)
        Me.Label8.Text = "UdM"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtCategory
        '
        Me.TxtCategory.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.TxtCategory.Location = New System.Drawing.Point(82, 87)
        Me.TxtCategory.Name = "TxtCategory"
        Me.TxtCategory.ReadOnly = True
        Me.TxtCategory.Size = New System.Drawing.Size(157, 19)
        Me.TxtCategory.TabIndex = 17
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label7.Location = New System.Drawing.Point(0, 87)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(80, 19)
        Me.Label7.Text = "Categoria"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtStock
        '
        Me.TxtStock.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.TxtStock.Location = New System.Drawing.Point(82, 109)
        Me.TxtStock.Name = "TxtStock"
        Me.TxtStock.ReadOnly = True
        Me.TxtStock.Size = New System.Drawing.Size(157, 19)
        Me.TxtStock.TabIndex = 10
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label5.Location = New System.Drawing.Point(0, 110)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(80, 19)
        Me.Label5.Text = "Cantidad"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtPrice
        '
        Me.TxtPrice.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.TxtPrice.Location = New System.Drawing.Point(82, 131)
        Me.TxtPrice.Name = "TxtPrice"
        Me.TxtPrice.ReadOnly = True
        Me.TxtPrice.Size = New System.Drawing.Size(157, 19)
        Me.TxtPrice.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label3.Location = New System.Drawing.Point(0, 132)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(80, 19)
        Me.Label3.Text = "Precio de Venta"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtName
        '
        Me.TxtName.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.TxtName.Location = New System.Drawing.Point(82, 49)
        Me.TxtName.Multiline = True
        Me.TxtName.Name = "TxtName"
        Me.TxtName.ReadOnly = True
        Me.TxtName.Size = New System.Drawing.Size(157, 36)
        Me.TxtName.TabIndex = 4
        '
        'TxtReference
        '
        Me.TxtReference.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.TxtReference.Location = New System.Drawing.Point(82, 27)
        Me.TxtReference.Name = "TxtReference"
        Me.TxtReference.ReadOnly = True
        Me.TxtReference.Size = New System.Drawing.Size(157, 19)
        Me.TxtReference.TabIndex = 3
        '
        'TxtCode
        '
        Me.TxtCode.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.TxtCode.Location = New System.Drawing.Point(82, 5)
        Me.TxtCode.Name = "TxtCode"
        Me.TxtCode.ReadOnly = True
        Me.TxtCode.Size = New System.Drawing.Size(157, 19)
        Me.TxtCode.TabIndex = 2
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label6.Location = New System.Drawing.Point(3, 49)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(80, 19)
        Me.Label6.Text = "Nombre"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label4.Location = New System.Drawing.Point(0, 27)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(80, 19)
        Me.Label4.Text = "Referencia"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label2.Location = New System.Drawing.Point(0, 5)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 19)
        Me.Label2.Text = "Codigo"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TctData
        '
        Me.TctData.Controls.Add(Me.TabPageList)
        Me.TctData.Controls.Add(Me.TabPageForm)
        Me.TctData.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TctData.Location = New System.Drawing.Point(0, 24)
        Me.TctData.Name = "TctData"
        Me.TctData.SelectedIndex = 0
        Me.TctData.Size = New System.Drawing.Size(240, 244)
        Me.TctData.TabIndex = 3
        Me.TctData.Visible = False
        '
        'TabPageList
        '
        Me.TabPageList.Controls.Add(Me.Panel1)
        Me.TabPageList.Controls.Add(Me.DataGrid1)
        Me.TabPageList.Location = New System.Drawing.Point(0, 0)
        Me.TabPageList.Name = "TabPageList"
        Me.TabPageList.Size = New System.Drawing.Size(240, 221)
        Me.TabPageList.Text = "Lista"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.LblRecordsCount)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 197)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(240, 24)
        '
        'LblRecordsCount
        '
        Me.LblRecordsCount.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.LblRecordsCount.Location = New System.Drawing.Point(0, 4)
        Me.LblRecordsCount.Name = "LblRecordsCount"
        Me.LblRecordsCount.Size = New System.Drawing.Size(238, 15)
        '
        'DataGrid1
        '
        Me.DataGrid1.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.DataGrid1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGrid1.Location = New System.Drawing.Point(0, 0)
        Me.DataGrid1.Name = "DataGrid1"
        Me.DataGrid1.Size = New System.Drawing.Size(240, 221)
        Me.DataGrid1.TabIndex = 0
        '
        'TabPageForm
        '
        Me.TabPageForm.Controls.Add(Me.PanelForm)
        Me.TabPageForm.Location = New System.Drawing.Point(0, 0)
        Me.TabPageForm.Name = "TabPageForm"
        Me.TabPageForm.Size = New System.Drawing.Size(232, 196)
        Me.TabPageForm.Text = "Formulario"
        '
        'StockCurrentFrm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.ControlBox = False
        Me.Controls.Add(Me.TctData)
        Me.Controls.Add(Me.Panel2)
        Me.Menu = Me.mainMenu1
        Me.Name = "StockCurrentFrm"
        Me.Text = "StockCurrentFrm"
        Me.Panel2.ResumeLayout(False)
        Me.PanelForm.ResumeLayout(False)
        Me.TctData.ResumeLayout(False)
        Me.TabPageList.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.TabPageForm.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents MitBackForm As System.Windows.Forms.MenuItem
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtCriteria As System.Windows.Forms.TextBox
    Friend WithEvents PanelForm As System.Windows.Forms.Panel
    Friend WithEvents TxtStock As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TxtPrice As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TxtName As System.Windows.Forms.TextBox
    Friend WithEvents TxtReference As System.Windows.Forms.TextBox
    Friend WithEvents TxtCode As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TctData As System.Windows.Forms.TabControl
    Friend WithEvents TabPageList As System.Windows.Forms.TabPage
    Friend WithEvents TabPageForm As System.Windows.Forms.TabPage
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents DataGrid1 As System.Windows.Forms.DataGrid
    Friend WithEvents LblRecordsCount As System.Windows.Forms.Label
    Friend WithEvents TxtCategory As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TxtUdm As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents MITSelect As System.Windows.Forms.MenuItem
End Class
