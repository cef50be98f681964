<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class StockCountingLineFrm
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
        Me.mainMenu1 = New System.Windows.Forms.MainMenu
        Me.MitBackForm = New System.Windows.Forms.MenuItem
        Me.MitSave = New System.Windows.Forms.MenuItem
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.BtnFindAndSelectItem = New System.Windows.Forms.Button
        Me.TxtStorageBin = New System.Windows.Forms.TextBox
        Me.LblCriteria = New System.Windows.Forms.Label
        Me.BtnStoragebinClear = New System.Windows.Forms.Button
        Me.Label8 = New System.Windows.Forms.Label
        Me.TxtCriteria = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.CtmSubInventory = New System.Windows.Forms.ContextMenu
        Me.MitEditTargetValue = New System.Windows.Forms.MenuItem
        Me.TabControlItem = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.Label2 = New System.Windows.Forms.Label
        Me.LblCount = New System.Windows.Forms.Label
        Me.TxtCount = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.TxtDescription = New System.Windows.Forms.TextBox
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.TxtHU = New System.Windows.Forms.TextBox
        Me.LblHU = New System.Windows.Forms.Label
        Me.TxtPrice = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.TxtBalance = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Panel2.SuspendLayout()
        Me.TabControlItem.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.SuspendLayout()
        '
        'mainMenu1
        '
        Me.mainMenu1.MenuItems.Add(Me.MitBackForm)
        Me.mainMenu1.MenuItems.Add(Me.MitSave)
        '
        'MitBackForm
        '
        Me.MitBackForm.Text = "Atras"
        '
        'MitSave
        '
        Me.MitSave.Text = "Guardar"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.BtnFindAndSelectItem)
        Me.Panel2.Controls.Add(Me.TxtStorageBin)
        Me.Panel2.Controls.Add(Me.LblCriteria)
        Me.Panel2.Controls.Add(Me.BtnStoragebinClear)
        Me.Panel2.Controls.Add(Me.Label8)
        Me.Panel2.Controls.Add(Me.TxtCriteria)
        Me.Panel2.Controls.Add(Me.Label10)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(240, 52)
        '
        'BtnFindAndSelectItem
        '
        Me.BtnFindAndSelectItem.BackColor = System.Drawing.Color.White
        Me.BtnFindAndSelectItem.Location = New System.Drawing.Point(203, 31)
        Me.BtnFindAndSelectItem.Name = "BtnFindAndSelectItem"
        Me.BtnFindAndSelectItem.Size = New System.Drawing.Size(34, 20)
        Me.BtnFindAndSelectItem.TabIndex = 2
        Me.BtnFindAndSelectItem.Text = "..."
        '
        'TxtStorageBin
        '
        Me.TxtStorageBin.BackColor = System.Drawing.Color.Gold
        Me.TxtStorageBin.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TxtStorageBin.Location = New System.Drawing.Point(80, 3)
        Me.TxtStorageBin.Name = "TxtStorageBin"
        Me.TxtStorageBin.Size = New System.Drawing.Size(117, 23)
        Me.TxtStorageBin.TabIndex = 6
        Me.TxtStorageBin.Text = "P1A-1-10"
        '
        'LblCriteria
        '
        Me.LblCriteria.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Italic)
        Me.LblCriteria.Location = New System.Drawing.Point(0, 32)
        Me.LblCriteria.Name = "LblCriteria"
        Me.LblCriteria.Size = New System.Drawing.Size(74, 19)
        Me.LblCriteria.Text = "Buscar"
        Me.LblCriteria.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'BtnStoragebinClear
        '
        Me.BtnStoragebinClear.BackColor = System.Drawing.Color.White
        Me.BtnStoragebinClear.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.BtnStoragebinClear.Location = New System.Drawing.Point(203, 3)
        Me.BtnStoragebinClear.Name = "BtnStoragebinClear"
        Me.BtnStoragebinClear.Size = New System.Drawing.Size(34, 23)
        Me.BtnStoragebinClear.TabIndex = 4
        Me.BtnStoragebinClear.Text = " X"
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label8.Location = New System.Drawing.Point(3, 4)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(74, 19)
        Me.Label8.Text = "Ubicacion"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtCriteria
        '
        Me.TxtCriteria.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.TxtCriteria.Location = New System.Drawing.Point(81, 31)
        Me.TxtCriteria.Name = "TxtCriteria"
        Me.TxtCriteria.Size = New System.Drawing.Size(116, 19)
        Me.TxtCriteria.TabIndex = 1
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label10.Location = New System.Drawing.Point(0, 15)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(240, 16)
        Me.Label10.Text = "__________________________________"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'CtmSubInventory
        '
        Me.CtmSubInventory.MenuItems.Add(Me.MitEditTargetValue)
        '
        'MitEditTargetValue
        '
        Me.MitEditTargetValue.Text = "Editar"
        '
        'TabControlItem
        '
        Me.TabControlItem.Controls.Add(Me.TabPage1)
        Me.TabControlItem.Controls.Add(Me.TabPage2)
        Me.TabControlItem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlItem.Location = New System.Drawing.Point(0, 52)
        Me.TabControlItem.Name = "TabControlItem"
        Me.TabControlItem.SelectedIndex = 0
        Me.TabControlItem.Size = New System.Drawing.Size(240, 216)
        Me.TabControlItem.TabIndex = 3
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.TxtBalance)
        Me.TabPage1.Controls.Add(Me.Label7)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.LblCount)
        Me.TabPage1.Controls.Add(Me.TxtCount)
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Controls.Add(Me.TxtDescription)
        Me.TabPage1.Location = New System.Drawing.Point(0, 0)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(240, 193)
        Me.TabPage1.Text = "General"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label2.Location = New System.Drawing.Point(3, 5)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(74, 19)
        Me.Label2.Text = "Descripcion"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LblCount
        '
        Me.LblCount.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LblCount.Location = New System.Drawing.Point(161, 74)
        Me.LblCount.Name = "LblCount"
        Me.LblCount.Size = New System.Drawing.Size(72, 18)
        Me.LblCount.Text = "99,9"
        Me.LblCount.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtCount
        '
        Me.TxtCount.BackColor = System.Drawing.Color.LightGreen
        Me.TxtCount.Location = New System.Drawing.Point(81, 72)
        Me.TxtCount.Name = "TxtCount"
        Me.TxtCount.Size = New System.Drawing.Size(74, 21)
        Me.TxtCount.TabIndex = 21
        Me.TxtCount.Text = "99,9"
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label5.Location = New System.Drawing.Point(3, 75)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(74, 19)
        Me.Label5.Text = "Cant. Conteo"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtDescription
        '
        Me.TxtDescription.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TxtDescription.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.TxtDescription.Location = New System.Drawing.Point(80, 1)
        Me.TxtDescription.Multiline = True
        Me.TxtDescription.Name = "TxtDescription"
        Me.TxtDescription.ReadOnly = True
        Me.TxtDescription.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TxtDescription.Size = New System.Drawing.Size(157, 68)
        Me.TxtDescription.TabIndex = 18
        Me.TxtDescription.Text = "0060005000098" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "01BF-HJ-1181" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "MOTOBOMBA SUMERG" & _
            "IBLE PARA FUENTE HJ-1181 1.6MTS" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.TxtHU)
        Me.TabPage2.Controls.Add(Me.LblHU)
        Me.TabPage2.Controls.Add(Me.TxtPrice)
        Me.TabPage2.Controls.Add(Me.Label3)
        Me.TabPage2.Location = New System.Drawing.Point(0, 0)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(240, 193)
        Me.TabPage2.Text = "Detalle"
        '
        'TxtHU
        '
        Me.TxtHU.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.TxtHU.Location = New System.Drawing.Point(81, 1)
        Me.TxtHU.Name = "TxtHU"
        Me.TxtHU.Size = New System.Drawing.Size(157, 19)
        Me.TxtHU.TabIndex = 26
        '
        'LblHU
        '
        Me.LblHU.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.LblHU.Location = New System.Drawing.Point(4, 1)
        Me.LblHU.Name = "LblHU"
        Me.LblHU.Size = New System.Drawing.Size(74, 19)
        Me.LblHU.Text = "Handlind Unit"
        Me.LblHU.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtPrice
        '
        Me.TxtPrice.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.TxtPrice.Location = New System.Drawing.Point(81, 23)
        Me.TxtPrice.Name = "TxtPrice"
        Me.TxtPrice.ReadOnly = True
        Me.TxtPrice.Size = New System.Drawing.Size(157, 19)
        Me.TxtPrice.TabIndex = 29
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label3.Location = New System.Drawing.Point(4, 23)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(74, 19)
        Me.Label3.Text = "Precio"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtBalance
        '
        Me.TxtBalance.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TxtBalance.Enabled = False
        Me.TxtBalance.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.TxtBalance.Location = New System.Drawing.Point(80, 96)
        Me.TxtBalance.Name = "TxtBalance"
        Me.TxtBalance.ReadOnly = True
        Me.TxtBalance.Size = New System.Drawing.Size(157, 19)
        Me.TxtBalance.TabIndex = 30
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label7.Location = New System.Drawing.Point(3, 96)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(74, 19)
        Me.Label7.Text = "Balance"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'StockCountingLineFrm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.ControlBox = False
        Me.Controls.Add(Me.TabControlItem)
        Me.Controls.Add(Me.Panel2)
        Me.Menu = Me.mainMenu1
        Me.Name = "StockCountingLineFrm"
        Me.Text = "StockCountingLineFrm"
        Me.Panel2.ResumeLayout(False)
        Me.TabControlItem.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents MitBackForm As System.Windows.Forms.MenuItem
    Friend WithEvents MitSave As System.Windows.Forms.MenuItem
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents TxtCriteria As System.Windows.Forms.TextBox
    Friend WithEvents BtnFindAndSelectItem As System.Windows.Forms.Button
    Friend WithEvents TxtStorageBin As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents CtmSubInventory As System.Windows.Forms.ContextMenu
    Friend WithEvents MitEditTargetValue As System.Windows.Forms.MenuItem
    Friend WithEvents BtnStoragebinClear As System.Windows.Forms.Button
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents TabControlItem As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TxtCount As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TxtDescription As System.Windows.Forms.TextBox
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TxtHU As System.Windows.Forms.TextBox
    Friend WithEvents LblHU As System.Windows.Forms.Label
    Friend WithEvents TxtPrice As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents LblCount As System.Windows.Forms.Label
    Friend WithEvents LblCriteria As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtBalance As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
End Class
