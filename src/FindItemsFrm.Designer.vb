<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FindItemsFrm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso Not (components Is Nothing) Then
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FindItemsFrm))
        Me.mainMenu1 = New System.Windows.Forms.MainMenu()
        Me.MitBackForm = New System.Windows.Forms.MenuItem()
        Me.MitSelect = New System.Windows.Forms.MenuItem()
        Me.PnlHeader = New System.Windows.Forms.Panel()
        Me.LblNumLook = New System.Windows.Forms.Label()
        Me.lbldate = New System.Windows.Forms.Label()
        Me.LblUsuario = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.PnlFind = New System.Windows.Forms.Panel()
        Me.PbxSearch = New System.Windows.Forms.PictureBox()
        Me.TxtCriteria = New System.Windows.Forms.TextBox()
        Me.LblFind = New System.Windows.Forms.Label()
        Me.PnlFooter = New System.Windows.Forms.Panel()
        Me.LblSummary = New System.Windows.Forms.Label()
        Me.DataGrid1 = New System.Windows.Forms.DataGrid()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.BtnAdd = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.DataGrid2 = New System.Windows.Forms.DataGrid()
        Me.PnlHeader.SuspendLayout()
        Me.PnlFind.SuspendLayout()
        Me.PnlFooter.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'mainMenu1
        '
        Me.mainMenu1.MenuItems.Add(Me.MitBackForm)
        Me.mainMenu1.MenuItems.Add(Me.MitSelect)
        '
        'MitBackForm
        '
        Me.MitBackForm.Text = "Atras"
        '
        'MitSelect
        '
        Me.MitSelect.Text = "Aceptar"
        '
        'PnlHeader
        '
        Me.PnlHeader.BackColor = System.Drawing.Color.WhiteSmoke
        Me.PnlHeader.Controls.Add(Me.LblNumLook)
        Me.PnlHeader.Controls.Add(Me.lbldate)
        Me.PnlHeader.Controls.Add(Me.LblUsuario)
        Me.PnlHeader.Controls.Add(Me.Label9)
        Me.PnlHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.PnlHeader.Location = New System.Drawing.Point(0, 0)
        Me.PnlHeader.Name = "PnlHeader"
        Me.PnlHeader.Size = New System.Drawing.Size(240, 22)
        '
        'LblNumLook
        '
        Me.LblNumLook.BackColor = System.Drawing.Color.WhiteSmoke
        Me.LblNumLook.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LblNumLook.ForeColor = System.Drawing.Color.Indigo
        Me.LblNumLook.Location = New System.Drawing.Point(76, 2)
        Me.LblNumLook.Name = "LblNumLook"
        Me.LblNumLook.Size = New System.Drawing.Size(12, 12)
        Me.LblNumLook.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lbldate
        '
        Me.lbldate.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.lbldate.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbldate.Location = New System.Drawing.Point(0, 2)
        Me.lbldate.Name = "lbldate"
        Me.lbldate.Size = New System.Drawing.Size(74, 12)
        Me.lbldate.Text = "Fecha"
        '
        'LblUsuario
        '
        Me.LblUsuario.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.LblUsuario.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LblUsuario.Location = New System.Drawing.Point(90, 2)
        Me.LblUsuario.Name = "LblUsuario"
        Me.LblUsuario.Size = New System.Drawing.Size(150, 12)
        Me.LblUsuario.Text = "Usuario"
        Me.LblUsuario.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label9
        '
        Me.Label9.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label9.Location = New System.Drawing.Point(0, 6)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(240, 16)
        Me.Label9.Text = "__________________________________"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'PnlFind
        '
        Me.PnlFind.Controls.Add(Me.PbxSearch)
        Me.PnlFind.Controls.Add(Me.TxtCriteria)
        Me.PnlFind.Controls.Add(Me.LblFind)
        Me.PnlFind.Dock = System.Windows.Forms.DockStyle.Top
        Me.PnlFind.Location = New System.Drawing.Point(0, 22)
        Me.PnlFind.Name = "PnlFind"
        Me.PnlFind.Size = New System.Drawing.Size(240, 22)
        '
        'PbxSearch
        '
        Me.PbxSearch.Image = CType(resources.GetObject("PbxSearch.Image"), System.Drawing.Image)
        Me.PbxSearch.Location = New System.Drawing.Point(221, 3)
        Me.PbxSearch.Name = "PbxSearch"
        Me.PbxSearch.Size = New System.Drawing.Size(16, 16)
        Me.PbxSearch.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'TxtCriteria
        '
        Me.TxtCriteria.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.TxtCriteria.Location = New System.Drawing.Point(76, 2)
        Me.TxtCriteria.Name = "TxtCriteria"
        Me.TxtCriteria.Size = New System.Drawing.Size(140, 19)
        Me.TxtCriteria.TabIndex = 1
        '
        'LblFind
        '
        Me.LblFind.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Italic)
        Me.LblFind.Location = New System.Drawing.Point(4, 4)
        Me.LblFind.Name = "LblFind"
        Me.LblFind.Size = New System.Drawing.Size(66, 17)
        Me.LblFind.Text = "Buscar"
        Me.LblFind.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'PnlFooter
        '
        Me.PnlFooter.Controls.Add(Me.LblSummary)
        Me.PnlFooter.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PnlFooter.Location = New System.Drawing.Point(0, 248)
        Me.PnlFooter.Name = "PnlFooter"
        Me.PnlFooter.Size = New System.Drawing.Size(240, 20)
        '
        'LblSummary
        '
        Me.LblSummary.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.LblSummary.Location = New System.Drawing.Point(4, 1)
        Me.LblSummary.Name = "LblSummary"
        Me.LblSummary.Size = New System.Drawing.Size(100, 16)
        Me.LblSummary.Text = "0 Productos"
        '
        'DataGrid1
        '
        Me.DataGrid1.BackgroundColor = System.Drawing.Color.White
        Me.DataGrid1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGrid1.Location = New System.Drawing.Point(0, 0)
        Me.DataGrid1.Name = "DataGrid1"
        Me.DataGrid1.Size = New System.Drawing.Size(240, 78)
        Me.DataGrid1.TabIndex = 3
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.DataGrid1)
        Me.Panel2.Controls.Add(Me.BtnAdd)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 44)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(240, 98)
        '
        'BtnAdd
        '
        Me.BtnAdd.BackColor = System.Drawing.Color.WhiteSmoke
        Me.BtnAdd.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.BtnAdd.Location = New System.Drawing.Point(0, 78)
        Me.BtnAdd.Name = "BtnAdd"
        Me.BtnAdd.Size = New System.Drawing.Size(240, 20)
        Me.BtnAdd.TabIndex = 4
        Me.BtnAdd.Text = "Adicionar al pedido"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.DataGrid2)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 142)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(240, 106)
        '
        'DataGrid2
        '
        Me.DataGrid2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.DataGrid2.BackgroundColor = System.Drawing.Color.White
        Me.DataGrid2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGrid2.Location = New System.Drawing.Point(0, 0)
        Me.DataGrid2.Name = "DataGrid2"
        Me.DataGrid2.Size = New System.Drawing.Size(240, 106)
        Me.DataGrid2.TabIndex = 0
        '
        'FindItemsFrm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.PnlFooter)
        Me.Controls.Add(Me.PnlFind)
        Me.Controls.Add(Me.PnlHeader)
        Me.KeyPreview = True
        Me.Menu = Me.mainMenu1
        Me.Name = "FindItemsFrm"
        Me.Text = "Productos"
        Me.PnlHeader.ResumeLayout(False)
        Me.PnlFind.ResumeLayout(False)
        Me.PnlFooter.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents MitBackForm As System.Windows.Forms.MenuItem
    Friend WithEvents MitSelect As System.Windows.Forms.MenuItem
    Friend WithEvents PnlHeader As System.Windows.Forms.Panel
    Friend WithEvents LblNumLook As System.Windows.Forms.Label
    Friend WithEvents lbldate As System.Windows.Forms.Label
    Friend WithEvents LblUsuario As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents PnlFind As System.Windows.Forms.Panel
    Friend WithEvents TxtCriteria As System.Windows.Forms.TextBox
    Friend WithEvents LblFind As System.Windows.Forms.Label
    Friend WithEvents PnlFooter As System.Windows.Forms.Panel
    Friend WithEvents LblSummary As System.Windows.Forms.Label
    Friend WithEvents DataGrid1 As System.Windows.Forms.DataGrid
    Friend WithEvents PbxSearch As System.Windows.Forms.PictureBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents BtnAdd As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents DataGrid2 As System.Windows.Forms.DataGrid
End Class
