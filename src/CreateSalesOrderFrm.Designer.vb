<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CreateSalesOrderFrm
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.MainMenu1 = New System.Windows.Forms.MainMenu()
        Me.MitBackForm = New System.Windows.Forms.MenuItem()
        Me.MitSave = New System.Windows.Forms.MenuItem()
        Me.ContextMenu1 = New System.Windows.Forms.ContextMenu()
        Me.MIAdd = New System.Windows.Forms.MenuItem()
        Me.MIDelete = New System.Windows.Forms.MenuItem()
        Me.MenuItem4 = New System.Windows.Forms.MenuItem()
        Me.MICancel = New System.Windows.Forms.MenuItem()
        Me.TxtCustomer = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.BtnSelectCustomer = New System.Windows.Forms.Button()
        Me.LnkCustomer = New System.Windows.Forms.LinkLabel()
        Me.CmbDocumentType = New System.Windows.Forms.ComboBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.LlbAddItem = New System.Windows.Forms.LinkLabel()
        Me.LblTotal = New System.Windows.Forms.Label()
        Me.LblTaxes = New System.Windows.Forms.Label()
        Me.LblSubtotal = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.LblItemsCount = New System.Windows.Forms.Label()
        Me.DataGridItems = New System.Windows.Forms.DataGrid()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.Add(Me.MitBackForm)
        Me.MainMenu1.MenuItems.Add(Me.MitSave)
        '
        'MitBackForm
        '
        Me.MitBackForm.Text = "Atras"
        '
        'MitSave
        '
        Me.MitSave.Text = "Guardar"
        '
        'ContextMenu1
        '
        Me.ContextMenu1.MenuItems.Add(Me.MIAdd)
        Me.ContextMenu1.MenuItems.Add(Me.MIDelete)
        Me.ContextMenu1.MenuItems.Add(Me.MenuItem4)
        Me.ContextMenu1.MenuItems.Add(Me.MICancel)
        '
        'MIAdd
        '
        Me.MIAdd.Text = "Adicionar"
        '
        'MIDelete
        '
        Me.MIDelete.Text = "Eliminar"
        '
        'MenuItem4
        '
        Me.MenuItem4.Text = "-"
        '
        'MICancel
        '
        Me.MICancel.Text = "Cancelar"
        '
        'TxtCustomer
        '
        Me.TxtCustomer.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.TxtCustomer.Location = New System.Drawing.Point(80, 21)
        Me.TxtCustomer.Name = "TxtCustomer"
        Me.TxtCustomer.ReadOnly = True
        Me.TxtCustomer.Size = New System.Drawing.Size(133, 19)
        Me.TxtCustomer.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label1.Location = New System.Drawing.Point(0, 1)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(74, 19)
        Me.Label1.Text = "Documento"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.BtnSelectCustomer)
        Me.Panel2.Controls.Add(Me.LnkCustomer)
        Me.Panel2.Controls.Add(Me.CmbDocumentType)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.TxtCustomer)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(240, 44)
        '
        'BtnSelectCustomer
        '
        Me.BtnSelectCustomer.Location = New System.Drawing.Point(216, 21)
        Me.BtnSelectCustomer.Name = "BtnSelectCustomer"
        Me.BtnSelectCustomer.Size = New System.Drawing.Size(22, 20)
        Me.BtnSelectCustomer.TabIndex = 11
        Me.BtnSelectCustomer.Text = "..."
        '
        'LnkCustomer
        '
        Me.LnkCustomer.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Underline)
        Me.LnkCustomer.ForeColor = System.Drawing.Color.Black
        Me.LnkCustomer.Location = New System.Drawing.Point(0, 21)
        Me.LnkCustomer.Name = "LnkCustomer"
        Me.LnkCustomer.Size = New System.Drawing.Size(74, 20)
        Me.LnkCustomer.TabIndex = 9
        Me.LnkCustomer.Text = "Cliente"
        Me.LnkCustomer.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'CmbDocumentType
        '
        Me.CmbDocumentType.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.CmbDocumentType.Location = New System.Drawing.Point(80, 0)
        Me.CmbDocumentType.Name = "CmbDocumentType"
        Me.CmbDocumentType.Size = New System.Drawing.Size(100, 20)
        Me.CmbDocumentType.TabIndex = 6
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.LlbAddItem)
        Me.Panel1.Controls.Add(Me.LblTotal)
        Me.Panel1.Controls.Add(Me.LblTaxes)
        Me.Panel1.Controls.Add(Me.LblSubtotal)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.LblItemsCount)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 206)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(240, 62)
        '
        'LlbAddItem
        '
        Me.LlbAddItem.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline)
        Me.LlbAddItem.ForeColor = System.Drawing.Color.Black
        Me.LlbAddItem.Location = New System.Drawing.Point(0, 2)
        Me.LlbAddItem.Name = "LlbAddItem"
        Me.LlbAddItem.Size = New System.Drawing.Size(30, 20)
        Me.LlbAddItem.TabIndex = 12
        Me.LlbAddItem.Text = "+"
        '
        'LblTotal
        '
        Me.LblTotal.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.LblTotal.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.LblTotal.Location = New System.Drawing.Point(145, 42)
        Me.LblTotal.Name = "LblTotal"
        Me.LblTotal.Size = New System.Drawing.Size(94, 20)
        Me.LblTotal.Text = "$ 0"
        Me.LblTotal.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LblTaxes
        '
        Me.LblTaxes.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.LblTaxes.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.LblTaxes.Location = New System.Drawing.Point(145, 22)
        Me.LblTaxes.Name = "LblTaxes"
        Me.LblTaxes.Size = New System.Drawing.Size(94, 20)
        Me.LblTaxes.Text = "$ 0"
        Me.LblTaxes.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LblSubtotal
        '
        Me.LblSubtotal.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.LblSubtotal.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.LblSubtotal.Location = New System.Drawing.Point(145, 2)
        Me.LblSubtotal.Name = "LblSubtotal"
        Me.LblSubtotal.Size = New System.Drawing.Size(94, 20)
        Me.LblSubtotal.Text = "$ 0"
        Me.LblSubtotal.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label5.Location = New System.Drawing.Point(80, 42)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(61, 20)
        Me.Label5.Text = "Total"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label4.Location = New System.Drawing.Point(80, 22)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(61, 20)
        Me.Label4.Text = "Impuestos"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label3.Location = New System.Drawing.Point(80, 2)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(61, 20)
        Me.Label3.Text = "Subtotal"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LblItemsCount
        '
        Me.LblItemsCount.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.LblItemsCount.Location = New System.Drawing.Point(2, 42)
        Me.LblItemsCount.Name = "LblItemsCount"
        Me.LblItemsCount.Size = New System.Drawing.Size(85, 20)
        Me.LblItemsCount.Text = "0 Unidades"
        '
        'DataGridItems
        '
        Me.DataGridItems.BackgroundColor = System.Drawing.Color.White
        Me.DataGridItems.ContextMenu = Me.ContextMenu1
        Me.DataGridItems.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridItems.Location = New System.Drawing.Point(0, 44)
        Me.DataGridItems.Name = "DataGridItems"
        Me.DataGridItems.RowHeadersVisible = False
        Me.DataGridItems.Size = New System.Drawing.Size(240, 162)
        Me.DataGridItems.TabIndex = 28
        '
        'CreateSalesOrderFrm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.ControlBox = False
        Me.Controls.Add(Me.DataGridItems)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel2)
        Me.KeyPreview = True
        Me.Menu = Me.MainMenu1
        Me.Name = "CreateSalesOrderFrm"
        Me.Text = "Pedidos de Venta"
        Me.Panel2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents MitBackForm As System.Windows.Forms.MenuItem
    Friend WithEvents TxtCustomer As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ContextMenu1 As System.Windows.Forms.ContextMenu
    Friend WithEvents MIDelete As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents MICancel As System.Windows.Forms.MenuItem
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents LblItemsCount As System.Windows.Forms.Label
    Friend WithEvents DataGridItems As System.Windows.Forms.DataGrid
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents CmbDocumentType As System.Windows.Forms.ComboBox
    Friend WithEvents MitSave As System.Windows.Forms.MenuItem
    Friend WithEvents LnkCustomer As System.Windows.Forms.LinkLabel
    Friend WithEvents LblSubtotal As System.Windows.Forms.Label
    Friend WithEvents LblTotal As System.Windows.Forms.Label
    Friend WithEvents LblTaxes As System.Windows.Forms.Label
    Friend WithEvents MIAdd As System.Windows.Forms.MenuItem
    Friend WithEvents BtnSelectCustomer As System.Windows.Forms.Button
    Friend WithEvents LlbAddItem As System.Windows.Forms.LinkLabel
End Class
