<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Service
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Service))
        Me.xTexto = New System.Windows.Forms.TextBox()
        Me.ImprimeVale = New System.Windows.Forms.Button()
        Me.Total = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'xTexto
        '
        Me.xTexto.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.xTexto.Location = New System.Drawing.Point(12, 12)
        Me.xTexto.Multiline = True
        Me.xTexto.Name = "xTexto"
        Me.xTexto.Size = New System.Drawing.Size(208, 125)
        Me.xTexto.TabIndex = 0
        '
        'ImprimeVale
        '
        Me.ImprimeVale.Image = CType(resources.GetObject("ImprimeVale.Image"), System.Drawing.Image)
        Me.ImprimeVale.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ImprimeVale.Location = New System.Drawing.Point(100, 169)
        Me.ImprimeVale.Name = "ImprimeVale"
        Me.ImprimeVale.Size = New System.Drawing.Size(120, 55)
        Me.ImprimeVale.TabIndex = 2
        Me.ImprimeVale.Text = "Enviar Monto"
        Me.ImprimeVale.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ImprimeVale.UseVisualStyleBackColor = True
        '
        'Total
        '
        Me.Total.Location = New System.Drawing.Point(100, 143)
        Me.Total.Name = "Total"
        Me.Total.Size = New System.Drawing.Size(120, 20)
        Me.Total.TabIndex = 1
        Me.Total.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Service
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(233, 237)
        Me.Controls.Add(Me.Total)
        Me.Controls.Add(Me.ImprimeVale)
        Me.Controls.Add(Me.xTexto)
        Me.Name = "Service"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Prestación de Servicios"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents xTexto As System.Windows.Forms.TextBox
    Friend WithEvents ImprimeVale As System.Windows.Forms.Button
    Friend WithEvents Total As System.Windows.Forms.TextBox
End Class
