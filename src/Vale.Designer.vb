<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Vale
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Vale))
        Me.Cinta = New System.Windows.Forms.ListBox()
        Me.TBusk = New System.Windows.Forms.TextBox()
        Me.xPor = New System.Windows.Forms.TextBox()
        Me.Total = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Compra = New System.Windows.Forms.ListBox()
        Me.Detalle = New System.Windows.Forms.Label()
        Me.ImprimeVale = New System.Windows.Forms.Button()
        Me.Lista = New System.Windows.Forms.Button()
        Me.Textor = New System.Windows.Forms.Button()
        Me.Quita = New System.Windows.Forms.Button()
        Me.ImpValeFake = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Cinta
        '
        Me.Cinta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Cinta.FormattingEnabled = True
        Me.Cinta.Location = New System.Drawing.Point(12, 67)
        Me.Cinta.Name = "Cinta"
        Me.Cinta.Size = New System.Drawing.Size(277, 56)
        Me.Cinta.TabIndex = 0
        Me.Cinta.TabStop = False
        '
        'TBusk
        '
        Me.TBusk.Location = New System.Drawing.Point(60, 28)
        Me.TBusk.Name = "TBusk"
        Me.TBusk.Size = New System.Drawing.Size(229, 20)
        Me.TBusk.TabIndex = 0
        '
        'xPor
        '
        Me.xPor.Location = New System.Drawing.Point(12, 28)
        Me.xPor.MaxLength = 2
        Me.xPor.Name = "xPor"
        Me.xPor.Size = New System.Drawing.Size(24, 20)
        Me.xPor.TabIndex = 2
        Me.xPor.Text = "1"
        '
        'Total
        '
        Me.Total.Location = New System.Drawing.Point(169, 333)
        Me.Total.Name = "Total"
        Me.Total.ReadOnly = True
        Me.Total.Size = New System.Drawing.Size(120, 20)
        Me.Total.TabIndex = 3
        Me.Total.TabStop = False
        Me.Total.Text = "0"
        Me.Total.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(42, 31)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(12, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "x"
        '
        'Compra
        '
        Me.Compra.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Compra.FormattingEnabled = True
        Me.Compra.Location = New System.Drawing.Point(12, 141)
        Me.Compra.Name = "Compra"
        Me.Compra.Size = New System.Drawing.Size(277, 186)
        Me.Compra.TabIndex = 5
        Me.Compra.TabStop = False
        '
        'Detalle
        '
        Me.Detalle.AutoSize = True
        Me.Detalle.Location = New System.Drawing.Point(57, 51)
        Me.Detalle.Name = "Detalle"
        Me.Detalle.Size = New System.Drawing.Size(10, 13)
        Me.Detalle.TabIndex = 6
        Me.Detalle.Text = "-"
        '
        'ImprimeVale
        '
        Me.ImprimeVale.Image = CType(resources.GetObject("ImprimeVale.Image"), System.Drawing.Image)
        Me.ImprimeVale.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ImprimeVale.Location = New System.Drawing.Point(169, 395)
        Me.ImprimeVale.Name = "ImprimeVale"
        Me.ImprimeVale.Size = New System.Drawing.Size(120, 55)
        Me.ImprimeVale.TabIndex = 7
        Me.ImprimeVale.TabStop = False
        Me.ImprimeVale.Text = "Enviar Monto"
        Me.ImprimeVale.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ImprimeVale.UseVisualStyleBackColor = True
        '
        'Lista
        '
        Me.Lista.Image = CType(resources.GetObject("Lista.Image"), System.Drawing.Image)
        Me.Lista.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Lista.Location = New System.Drawing.Point(12, 333)
        Me.Lista.Name = "Lista"
        Me.Lista.Size = New System.Drawing.Size(42, 56)
        Me.Lista.TabIndex = 8
        Me.Lista.TabStop = False
        Me.Lista.Text = "Lista"
        Me.Lista.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Lista.UseVisualStyleBackColor = True
        '
        'Textor
        '
        Me.Textor.Image = CType(resources.GetObject("Textor.Image"), System.Drawing.Image)
        Me.Textor.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Textor.Location = New System.Drawing.Point(110, 333)
        Me.Textor.Name = "Textor"
        Me.Textor.Size = New System.Drawing.Size(42, 56)
        Me.Textor.TabIndex = 9
        Me.Textor.TabStop = False
        Me.Textor.Text = "Texto"
        Me.Textor.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Textor.UseVisualStyleBackColor = True
        '
        'Quita
        '
        Me.Quita.Image = CType(resources.GetObject("Quita.Image"), System.Drawing.Image)
        Me.Quita.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Quita.Location = New System.Drawing.Point(62, 333)
        Me.Quita.Name = "Quita"
        Me.Quita.Size = New System.Drawing.Size(42, 56)
        Me.Quita.TabIndex = 10
        Me.Quita.TabStop = False
        Me.Quita.Text = "Quita"
        Me.Quita.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Quita.UseVisualStyleBackColor = True
        '
        'ImpValeFake
        '
        Me.ImpValeFake.Image = CType(resources.GetObject("ImpValeFake.Image"), System.Drawing.Image)
        Me.ImpValeFake.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ImpValeFake.Location = New System.Drawing.Point(62, 395)
        Me.ImpValeFake.Name = "ImpValeFake"
        Me.ImpValeFake.Size = New System.Drawing.Size(92, 55)
        Me.ImpValeFake.TabIndex = 11
        Me.ImpValeFake.TabStop = False
        Me.ImpValeFake.Text = "Imp. Vale"
        Me.ImpValeFake.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ImpValeFake.UseVisualStyleBackColor = True
        '
        'Vale
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ClientSize = New System.Drawing.Size(301, 456)
        Me.Controls.Add(Me.ImpValeFake)
        Me.Controls.Add(Me.Quita)
        Me.Controls.Add(Me.Textor)
        Me.Controls.Add(Me.Lista)
        Me.Controls.Add(Me.ImprimeVale)
        Me.Controls.Add(Me.Detalle)
        Me.Controls.Add(Me.Compra)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Total)
        Me.Controls.Add(Me.xPor)
        Me.Controls.Add(Me.TBusk)
        Me.Controls.Add(Me.Cinta)
        Me.Name = "Vale"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Vale"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Cinta As System.Windows.Forms.ListBox
    Friend WithEvents TBusk As System.Windows.Forms.TextBox
    Friend WithEvents xPor As System.Windows.Forms.TextBox
    Friend WithEvents Total As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Compra As System.Windows.Forms.ListBox
    Friend WithEvents Detalle As System.Windows.Forms.Label
    Friend WithEvents ImprimeVale As System.Windows.Forms.Button
    Friend WithEvents Lista As System.Windows.Forms.Button
    Friend WithEvents Textor As System.Windows.Forms.Button
    Friend WithEvents Quita As System.Windows.Forms.Button
    Friend WithEvents ImpValeFake As System.Windows.Forms.Button
End Class
