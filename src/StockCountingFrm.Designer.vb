<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class StockCountingFrm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(StockCountingFrm))
        Me.mainMenu1 = New System.Windows.Forms.MainMenu
        Me.MitBackForm = New System.Windows.Forms.MenuItem
        Me.MitCount = New System.Windows.Forms.MenuItem
        Me.MitCount1 = New System.Windows.Forms.MenuItem
        Me.MitCount2 = New System.Windows.Forms.MenuItem
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Label1 = New System.Windows.Forms.Label
        Me.TxtDocument = New System.Windows.Forms.TextBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.ListView1 = New System.Windows.Forms.ListView
        Me.ColDocument = New System.Windows.Forms.ColumnHeader
        Me.ColType = New System.Windows.Forms.ColumnHeader
        Me.ColPercent = New System.Windows.Forms.ColumnHeader
        Me.ColRemarks = New System.Windows.Forms.ColumnHeader
        Me.ImageList1 = New System.Windows.Forms.ImageList
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'mainMenu1
        '
        Me.mainMenu1.MenuItems.Add(Me.MitBackForm)
        Me.mainMenu1.MenuItems.Add(Me.MitCount)
        '
        'MitBackForm
        '
        Me.MitBackForm.Text = "Atras"
        '
        'MitCount
        '
        Me.MitCount.MenuItems.Add(Me.MitCount1)
        Me.MitCount.MenuItems.Add(Me.MitCount2)
        Me.MitCount.Text = "Abrir"
        '
        'MitCount1
        '
        Me.MitCount1.Text = "Conteo 1"
        '
        'MitCount2
        '
        Me.MitCount2.Text = "Conteo 2"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.TxtDocument)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(240, 22)
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Italic)
        Me.Label1.Location = New System.Drawing.Point(0, 2)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(74, 19)
        Me.Label1.Text = "Documento"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtDocument
        '
        Me.TxtDocument.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.TxtDocument.Location = New System.Drawing.Point(80, 1)
        Me.TxtDocument.Name = "TxtDocument"
        Me.TxtDocument.Size = New System.Drawing.Size(157, 19)
        Me.TxtDocument.TabIndex = 3
        '
        'Panel1
        '
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 243)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(240, 25)
        '
        'ListView1
        '
        Me.ListView1.Columns.Add(Me.ColDocument)
        Me.ListView1.Columns.Add(Me.ColType)
        Me.ListView1.Columns.Add(Me.ColPercent)
        Me.ListView1.Columns.Add(Me.ColRemarks)
        Me.ListView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListView1.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.ListView1.LargeImageList = Me.ImageList1
        Me.ListView1.Location = New System.Drawing.Point(0, 22)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(240, 221)
        Me.ListView1.TabIndex = 4
        '
        'ColDocument
        '
        Me.ColDocument.Text = "Documento"
        Me.ColDocument.Width = 60
        '
        'ColType
        '
        Me.ColType.Text = "Tipo"
        Me.ColType.Width = 60
        '
        'ColPercent
        '
        Me.ColPercent.Text = "%"
        Me.ColPercent.Width = 35
        '
        'ColRemarks
        '
        Me.ColRemarks.Text = "Comentarios"
        Me.ColRemarks.Width = 240
        '
        'ImageList1
        '
        Me.ImageList1.ImageSize = New System.Drawing.Size(48, 48)
        Me.ImageList1.Images.Clear()
        Me.ImageList1.Images.Add(CType(resources.GetObject("resource"), System.Drawing.Image))
        Me.ImageList1.Images.Add(CType(resources.GetObject("resource1"), System.Drawing.Icon))
        '
        'StockCountingFrm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.ControlBox = False
        Me.Controls.Add(Me.ListView1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel2)
        Me.Menu = Me.mainMenu1
        Me.Name = "StockCountingFrm"
        Me.Text = "StockCountingFrm"
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents MitBackForm As System.Windows.Forms.MenuItem
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtDocument As System.Windows.Forms.TextBox
    Friend WithEvents MitCount As System.Windows.Forms.MenuItem
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents ColDocument As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColType As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColPercent As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColRemarks As System.Windows.Forms.ColumnHeader
    Friend WithEvents MitCount1 As System.Windows.Forms.MenuItem
    Friend WithEvents MitCount2 As System.Windows.Forms.MenuItem
End Class
