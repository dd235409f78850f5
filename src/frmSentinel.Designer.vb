<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSentinel
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSentinel))
        Me.cmdBuscar = New System.Windows.Forms.Button()
        Me.lstvUSB = New System.Windows.Forms.ListView()
        Me.colUnidad = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colNombreUSB = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colSerie = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblTerminalWiFi = New System.Windows.Forms.Label()
        Me.cmdSalir = New System.Windows.Forms.Button()
        Me.lblLogoProducto = New System.Windows.Forms.Label()
        Me.txtSerie = New System.Windows.Forms.TextBox()
        Me.txtIdEquipo = New System.Windows.Forms.TextBox()
        Me.txtProcesador = New System.Windows.Forms.TextBox()
        Me.txtIP = New System.Windows.Forms.TextBox()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdBuscar
        '
        Me.cmdBuscar.BackColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer))
        Me.cmdBuscar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdBuscar.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdBuscar.ForeColor = System.Drawing.Color.White
        Me.cmdBuscar.Location = New System.Drawing.Point(267, 544)
        Me.cmdBuscar.Name = "cmdBuscar"
        Me.cmdBuscar.Size = New System.Drawing.Size(162, 43)
        Me.cmdBuscar.TabIndex = 0
        Me.cmdBuscar.Text = "Buscar"
        Me.cmdBuscar.UseVisualStyleBackColor = False
        '
        'lstvUSB
        '
        Me.lstvUSB.BackColor = System.Drawing.Color.FromArgb(CType(CType(34, Byte), Integer), CType(CType(34, Byte), Integer), CType(CType(34, Byte), Integer))
        Me.lstvUSB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstvUSB.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colUnidad, Me.colNombreUSB, Me.colSerie})
        Me.lstvUSB.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstvUSB.ForeColor = System.Drawing.Color.White
        Me.lstvUSB.FullRowSelect = True
        Me.lstvUSB.GridLines = True
        Me.lstvUSB.LargeImageList = Me.ImageList1
        Me.lstvUSB.Location = New System.Drawing.Point(36, 127)
        Me.lstvUSB.Name = "lstvUSB"
        Me.lstvUSB.Size = New System.Drawing.Size(647, 258)
        Me.lstvUSB.SmallImageList = Me.ImageList1
        Me.lstvUSB.StateImageList = Me.ImageList1
        Me.lstvUSB.TabIndex = 5
        Me.lstvUSB.UseCompatibleStateImageBehavior = False
        Me.lstvUSB.View = System.Windows.Forms.View.Details
        '
        'colUnidad
        '
        Me.colUnidad.Text = "UNIDAD"
        Me.colUnidad.Width = 120
        '
        'colNombreUSB
        '
        Me.colNombreUSB.Text = "USB"
        Me.colNombreUSB.Width = 200
        '
        'colSerie
        '
        Me.colSerie.Text = "SERIE"
        Me.colSerie.Width = 300
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "icons8-usb-on-32.png")
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer))
        Me.Panel1.Controls.Add(Me.lblTerminalWiFi)
        Me.Panel1.Controls.Add(Me.cmdSalir)
        Me.Panel1.Controls.Add(Me.lblLogoProducto)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(723, 64)
        Me.Panel1.TabIndex = 6
        '
        'lblTerminalWiFi
        '
        Me.lblTerminalWiFi.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblTerminalWiFi.BackColor = System.Drawing.Color.Transparent
        Me.lblTerminalWiFi.Font = New System.Drawing.Font("Tahoma", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTerminalWiFi.ForeColor = System.Drawing.Color.Gold
        Me.lblTerminalWiFi.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblTerminalWiFi.Location = New System.Drawing.Point(209, 11)
        Me.lblTerminalWiFi.Name = "lblTerminalWiFi"
        Me.lblTerminalWiFi.Size = New System.Drawing.Size(304, 43)
        Me.lblTerminalWiFi.TabIndex = 1800
        Me.lblTerminalWiFi.Text = "SENTINELA USB"
        Me.lblTerminalWiFi.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmdSalir
        '
        Me.cmdSalir.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSalir.BackColor = System.Drawing.Color.Transparent
        Me.cmdSalir.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdSalir.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdSalir.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.cmdSalir.FlatAppearance.BorderSize = 0
        Me.cmdSalir.FlatAppearance.CheckedBackColor = System.Drawing.Color.Transparent
        Me.cmdSalir.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.cmdSalir.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.cmdSalir.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdSalir.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.cmdSalir.ForeColor = System.Drawing.Color.DarkGray
        Me.cmdSalir.Image = CType(resources.GetObject("cmdSalir.Image"), System.Drawing.Image)
        Me.cmdSalir.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdSalir.Location = New System.Drawing.Point(671, 9)
        Me.cmdSalir.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cmdSalir.Name = "cmdSalir"
        Me.cmdSalir.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSalir.Size = New System.Drawing.Size(48, 49)
        Me.cmdSalir.TabIndex = 1799
        Me.cmdSalir.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdSalir.UseVisualStyleBackColor = False
        '
        'lblLogoProducto
        '
        Me.lblLogoProducto.BackColor = System.Drawing.Color.Transparent
        Me.lblLogoProducto.Font = New System.Drawing.Font("Arial", 14.0!)
        Me.lblLogoProducto.ForeColor = System.Drawing.Color.White
        Me.lblLogoProducto.Image = CType(resources.GetObject("lblLogoProducto.Image"), System.Drawing.Image)
        Me.lblLogoProducto.Location = New System.Drawing.Point(12, 9)
        Me.lblLogoProducto.Name = "lblLogoProducto"
        Me.lblLogoProducto.Size = New System.Drawing.Size(48, 45)
        Me.lblLogoProducto.TabIndex = 1798
        '
        'txtSerie
        '
        Me.txtSerie.BackColor = System.Drawing.Color.Black
        Me.txtSerie.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtSerie.Font = New System.Drawing.Font("Tahoma", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSerie.ForeColor = System.Drawing.Color.White
        Me.txtSerie.Location = New System.Drawing.Point(33, 80)
        Me.txtSerie.Name = "txtSerie"
        Me.txtSerie.Size = New System.Drawing.Size(661, 29)
        Me.txtSerie.TabIndex = 7
        Me.txtSerie.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtIdEquipo
        '
        Me.txtIdEquipo.BackColor = System.Drawing.Color.Black
        Me.txtIdEquipo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtIdEquipo.Font = New System.Drawing.Font("Tahoma", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIdEquipo.ForeColor = System.Drawing.Color.White
        Me.txtIdEquipo.Location = New System.Drawing.Point(33, 406)
        Me.txtIdEquipo.Name = "txtIdEquipo"
        Me.txtIdEquipo.Size = New System.Drawing.Size(650, 29)
        Me.txtIdEquipo.TabIndex = 8
        Me.txtIdEquipo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtProcesador
        '
        Me.txtProcesador.BackColor = System.Drawing.Color.Black
        Me.txtProcesador.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtProcesador.Font = New System.Drawing.Font("Tahoma", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtProcesador.ForeColor = System.Drawing.Color.White
        Me.txtProcesador.Location = New System.Drawing.Point(33, 451)
        Me.txtProcesador.Name = "txtProcesador"
        Me.txtProcesador.Size = New System.Drawing.Size(650, 29)
        Me.txtProcesador.TabIndex = 9
        Me.txtProcesador.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtIP
        '
        Me.txtIP.BackColor = System.Drawing.Color.Black
        Me.txtIP.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtIP.Font = New System.Drawing.Font("Tahoma", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIP.ForeColor = System.Drawing.Color.White
        Me.txtIP.Location = New System.Drawing.Point(33, 495)
        Me.txtIP.Name = "txtIP"
        Me.txtIP.Size = New System.Drawing.Size(650, 29)
        Me.txtIP.TabIndex = 10
        Me.txtIP.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'frmSentinel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(723, 615)
        Me.ControlBox = False
        Me.Controls.Add(Me.txtIP)
        Me.Controls.Add(Me.txtProcesador)
        Me.Controls.Add(Me.txtIdEquipo)
        Me.Controls.Add(Me.txtSerie)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.lstvUSB)
        Me.Controls.Add(Me.cmdBuscar)
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmSentinel"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents cmdBuscar As System.Windows.Forms.Button
    Friend WithEvents lstvUSB As System.Windows.Forms.ListView
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents colUnidad As System.Windows.Forms.ColumnHeader
    Friend WithEvents colNombreUSB As System.Windows.Forms.ColumnHeader
    Friend WithEvents colSerie As System.Windows.Forms.ColumnHeader
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Public WithEvents cmdSalir As Button
    Friend WithEvents lblLogoProducto As Label
    Friend WithEvents lblTerminalWiFi As Label
    Friend WithEvents txtSerie As TextBox
    Friend WithEvents txtIdEquipo As TextBox
    Friend WithEvents txtProcesador As TextBox
    Friend WithEvents txtIP As TextBox
End Class
