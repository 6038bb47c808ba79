<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmVapores
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmVapores))
        Me.tbaMenu = New C1.Win.C1Command.C1ToolBar()
        Me.C1CommandHolder1 = New C1.Win.C1Command.C1CommandHolder()
        Me.butNuevo = New C1.Win.C1Command.C1Command()
        Me.butEliminar = New C1.Win.C1Command.C1Command()
        Me.butEditar = New C1.Win.C1Command.C1Command()
        Me.ccmArchivo = New C1.Win.C1Command.C1CommandMenu()
        Me.C1CommandLink2 = New C1.Win.C1Command.C1CommandLink()
        Me.C1CommandLink3 = New C1.Win.C1Command.C1CommandLink()
        Me.C1CommandLink4 = New C1.Win.C1Command.C1CommandLink()
        Me.cmnMenuArchivo = New C1.Win.C1Command.C1ContextMenu()
        Me.C1CommandLink6 = New C1.Win.C1Command.C1CommandLink()
        Me.C1CommandLink7 = New C1.Win.C1Command.C1CommandLink()
        Me.C1CommandLink8 = New C1.Win.C1Command.C1CommandLink()
        Me.lstData = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.cmlNuevo = New C1.Win.C1Command.C1CommandLink()
        Me.cmlEditar = New C1.Win.C1Command.C1CommandLink()
        Me.cmlEliminar = New C1.Win.C1Command.C1CommandLink()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.txtBuscar = New C1.Win.C1Input.C1TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmmMenu = New C1.Win.C1Command.C1MainMenu()
        Me.C1CommandLink1 = New C1.Win.C1Command.C1CommandLink()
        CType(Me.C1CommandHolder1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lstData, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.txtBuscar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tbaMenu
        '
        Me.tbaMenu.AccessibleName = "Tool Bar"
        Me.tbaMenu.AutoSize = False
        Me.tbaMenu.CommandHolder = Me.C1CommandHolder1
        Me.tbaMenu.CommandLinks.AddRange(New C1.Win.C1Command.C1CommandLink() {Me.cmlNuevo, Me.cmlEditar, Me.cmlEliminar})
        Me.tbaMenu.Dock = System.Windows.Forms.DockStyle.Top
        Me.tbaMenu.Location = New System.Drawing.Point(0, 27)
        Me.tbaMenu.Movable = False
        Me.tbaMenu.Name = "tbaMenu"
        Me.tbaMenu.Size = New System.Drawing.Size(548, 26)
        Me.tbaMenu.Text = "C1ToolBar1"
        Me.tbaMenu.VisualStyleBase = CType(5, C1.Win.C1Command.VisualStyle)
        '
        'C1CommandHolder1
        '
        Me.C1CommandHolder1.Commands.Add(Me.butNuevo)
        Me.C1CommandHolder1.Commands.Add(Me.butEliminar)
        Me.C1CommandHolder1.Commands.Add(Me.butEditar)
        Me.C1CommandHolder1.Commands.Add(Me.ccmArchivo)
        Me.C1CommandHolder1.Commands.Add(Me.cmnMenuArchivo)
        Me.C1CommandHolder1.Owner = Me
        '
        'butNuevo
        '
        Me.butNuevo.Image = CType(resources.GetObject("butNuevo.Image"), System.Drawing.Image)
        Me.butNuevo.Name = "butNuevo"
        Me.butNuevo.ShortcutText = ""
        Me.butNuevo.Text = "&Nuevo"
        Me.butNuevo.ToolTipText = "Nuevo vapor (ins)"
        '
        'butEliminar
        '
        Me.butEliminar.Image = CType(resources.GetObject("butEliminar.Image"), System.Drawing.Image)
        Me.butEliminar.Name = "butEliminar"
        Me.butEliminar.ShortcutText = ""
        Me.butEliminar.Text = "&Eliminar"
        Me.butEliminar.ToolTipText = "Eliminar el vapor seleccionado (supr)"
        '
        'butEditar
        '
        Me.butEditar.Image = CType(resources.GetObject("butEditar.Image"), System.Drawing.Image)
        Me.butEditar.Name = "butEditar"
        Me.butEditar.ShortcutText = ""
        Me.butEditar.Text = "E&ditar"
        Me.butEditar.ToolTipText = "Editar el vapor seleccionado (enter o doble clic)"
        '
        'ccmArchivo
        '
        Me.ccmArchivo.CommandLinks.AddRange(New C1.Win.C1Command.C1CommandLink() {Me.C1CommandLink2, Me.C1CommandLink3, Me.C1CommandLink4})
        Me.ccmArchivo.HideNonRecentLinks = False
        Me.ccmArchivo.Name = "ccmArchivo"
        Me.ccmArchivo.ShortcutText = ""
        Me.ccmArchivo.Text = "&Archivo"
        Me.ccmArchivo.VisualStyleBase = CType(11, C1.Win.C1Command.VisualStyle)
        '
        'C1CommandLink2
        '
        Me.C1CommandLink2.Command = Me.butNuevo
        '
        'C1CommandLink3
        '
        Me.C1CommandLink3.Command = Me.butEditar
        Me.C1CommandLink3.SortOrder = 1
        '
        'C1CommandLink4
        '
        Me.C1CommandLink4.Command = Me.butEliminar
        Me.C1CommandLink4.SortOrder = 2
        '
        'cmnMenuArchivo
        '
        Me.cmnMenuArchivo.CommandLinks.AddRange(New C1.Win.C1Command.C1CommandLink() {Me.C1CommandLink6, Me.C1CommandLink7, Me.C1CommandLink8})
        Me.cmnMenuArchivo.Name = "cmnMenuArchivo"
        Me.cmnMenuArchivo.ShortcutText = ""
        Me.cmnMenuArchivo.VisualStyleBase = CType(11, C1.Win.C1Command.VisualStyle)
        '
        'C1CommandLink6
        '
        Me.C1CommandLink6.Command = Me.butNuevo
        '
        'C1CommandLink7
        '
        Me.C1CommandLink7.Command = Me.butEditar
        Me.C1CommandLink7.SortOrder = 1
        '
        'C1CommandLink8
        '
        Me.C1CommandLink8.Command = Me.butEliminar
        Me.C1CommandLink8.SortOrder = 2
        '
        'lstData
        '
        Me.lstData.AllowEditing = False
        Me.lstData.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.FixedSingle
        Me.C1CommandHolder1.SetC1ContextMenu(Me.lstData, Me.cmnMenuArchivo)
        Me.lstData.ColumnInfo = "10,1,0,0,0,100,Columns:"
        Me.lstData.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstData.ExtendLastCol = True
        Me.lstData.Location = New System.Drawing.Point(0, 92)
        Me.lstData.Name = "lstData"
        Me.lstData.Rows.Count = 5
        Me.lstData.Rows.DefaultSize = 20
        Me.lstData.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.lstData.Size = New System.Drawing.Size(548, 234)
        Me.lstData.StyleInfo = resources.GetString("lstData.StyleInfo")
        Me.lstData.TabIndex = 2
        '
        'cmlNuevo
        '
        Me.cmlNuevo.Command = Me.butNuevo
        '
        'cmlEditar
        '
        Me.cmlEditar.Command = Me.butEditar
        Me.cmlEditar.SortOrder = 1
        '
        'cmlEliminar
        '
        Me.cmlEliminar.Command = Me.butEliminar
        Me.cmlEliminar.SortOrder = 2
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.txtBuscar)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 53)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(548, 39)
        Me.Panel1.TabIndex = 2
        '
        'txtBuscar
        '
        Me.txtBuscar.BorderColor = System.Drawing.Color.FromArgb(CType(CType(177, Byte), Integer), CType(CType(187, Byte), Integer), CType(CType(198, Byte), Integer))
        Me.txtBuscar.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBuscar.Location = New System.Drawing.Point(62, 11)
        Me.txtBuscar.Name = "txtBuscar"
        Me.txtBuscar.Size = New System.Drawing.Size(229, 19)
        Me.txtBuscar.TabIndex = 1
        Me.txtBuscar.Tag = Nothing
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(39, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "&Buscar"
        '
        'cmmMenu
        '
        Me.cmmMenu.AccessibleName = "Menu Bar"
        Me.cmmMenu.CommandHolder = Me.C1CommandHolder1
        Me.cmmMenu.CommandLinks.AddRange(New C1.Win.C1Command.C1CommandLink() {Me.C1CommandLink1})
        Me.cmmMenu.Dock = System.Windows.Forms.DockStyle.Top
        Me.cmmMenu.Location = New System.Drawing.Point(0, 0)
        Me.cmmMenu.Name = "cmmMenu"
        Me.cmmMenu.Size = New System.Drawing.Size(548, 27)
        Me.cmmMenu.VisualStyleBase = CType(5, C1.Win.C1Command.VisualStyle)
        '
        'C1CommandLink1
        '
        Me.C1CommandLink1.Command = Me.ccmArchivo
        '
        'frmVapores
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(548, 326)
        Me.Controls.Add(Me.lstData)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.tbaMenu)
        Me.Controls.Add(Me.cmmMenu)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmVapores"
        Me.Text = "Vapores"
        CType(Me.C1CommandHolder1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lstData, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.txtBuscar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tbaMenu As C1.Win.C1Command.C1ToolBar
    Friend WithEvents C1CommandHolder1 As C1.Win.C1Command.C1CommandHolder
    Friend WithEvents butNuevo As C1.Win.C1Command.C1Command
    Friend WithEvents cmlNuevo As C1.Win.C1Command.C1CommandLink
    Friend WithEvents butEliminar As C1.Win.C1Command.C1Command
    Friend WithEvents cmlEditar As C1.Win.C1Command.C1CommandLink
    Friend WithEvents cmlEliminar As C1.Win.C1Command.C1CommandLink
    Friend WithEvents butEditar As C1.Win.C1Command.C1Command
    Friend WithEvents lstData As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents txtBuscar As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ccmArchivo As C1.Win.C1Command.C1CommandMenu
    Friend WithEvents cmmMenu As C1.Win.C1Command.C1MainMenu
    Friend WithEvents cmnMenuArchivo As C1.Win.C1Command.C1ContextMenu
    Friend WithEvents C1CommandLink6 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1CommandLink7 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1CommandLink8 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1CommandLink1 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1CommandLink2 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1CommandLink3 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1CommandLink4 As C1.Win.C1Command.C1CommandLink
End Class
