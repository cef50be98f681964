<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FindCustomersFrm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FindCustomersFrm))
        Me.mainMenu1 = New System.Windows.Forms.MainMenu()
        Me.MitBackForm = New System.Windows.Forms.MenuItem()
        Me.MitSelect = New System.Windows.Forms.MenuItem()
        Me.PnlHeader = New System.Windows.Forms.Panel()
        Me.LblNumLook = New System.Windows.Forms.Label()
        Me.lbldate = New System.Windows.Forms.Label()
        Me.LblUsuario = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.PnlFind = New System.Windows.Forms.Panel()
        Me.TxtCriteria = New System.Windows.Forms.TextBox()
        Me.LblFind = New System.Windows.Forms.Label()
        Me.PnlFooter = New System.Windows.Forms.Panel()
        Me.LblRecordsCount = New System.Windows.Forms.Label()
        Me.DataGrid1 = New System.Windows.Forms.DataGrid()
        Me.PbxSearch = New System.Windows.Forms.PictureBox()
        Me.PnlHeader.SuspendLayout()
        Me.PnlFind.SuspendLayout()
        Me.PnlFooter.SuspendLayout()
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
        Me.PnlFooter.Controls.Add(Me.LblRecordsCount)
        Me.PnlFooter.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PnlFooter.Location = New System.Drawing.Point(0, 248)
        Me.PnlFooter.Name = "PnlFooter"
        Me.PnlFooter.Size = New System.Drawing.Size(240, 20)
        '
        'LblRecordsCount
        '
        Me.LblRecordsCount.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.LblRecordsCount.Location = New System.Drawing.Point(4, 1)
        Me.LblRecordsCount.Name = "LblRecordsCount"
        Me.LblRecordsCount.Size = New System.Drawing.Size(100, 16)
        Me.LblRecordsCount.Text = "0 Registros"
        '
        'DataGrid1
        '
        Me.DataGrid1.BackgroundColor = System.Drawing.Color.White
        Me.DataGrid1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGrid1.Location = New System.Drawing.Point(0, 44)
        Me.DataGrid1.Name = "DataGrid1"
        Me.DataGrid1.Size = New System.Drawing.Size(240, 204)
        Me.DataGrid1.TabIndex = 6
        '
        'PbxSearch
        '
        Me.PbxSearch.Image = CType(resources.GetObject("PbxSearch.Image"), System.Drawing.Image)
        Me.PbxSearch.Location = New System.Drawing.Point(221, 3)
        Me.PbxSearch.Name = "PbxSearch"
        Me.PbxSearch.Size = New System.Drawing.Size(16, 16)
        Me.PbxSearch.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'FindCustomersFrm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.ControlBox = False
        Me.Controls.Add(Me.DataGrid1)
        Me.Controls.Add(Me.PnlFooter)
        Me.Controls.Add(Me.PnlFind)
        Me.Controls.Add(Me.PnlHeader)
        Me.KeyPreview = True
        Me.Menu = Me.mainMenu1
        Me.Name = "FindCustomersFrm"
        Me.Text = "Clientes"
        Me.PnlHeader.ResumeLayout(False)
        Me.PnlFind.ResumeLayout(False)
        Me.PnlFooter.ResumeLayout(False)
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
    Friend WithEvents LblRecordsCount As System.Windows.Forms.Label
    Friend WithEvents DataGrid1 As System.Windows.Forms.DataGrid
    Friend WithEvents PbxSearch As System.Windows.Forms.PictureBox
End Class
