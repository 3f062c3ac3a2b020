<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainCFG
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainCFG))
        Me.cfgMembrete = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cfgVale = New System.Windows.Forms.CheckBox()
        Me.cfgPDF = New System.Windows.Forms.CheckBox()
        Me.cfgService = New System.Windows.Forms.CheckBox()
        Me.cfgLogo = New System.Windows.Forms.LinkLabel()
        Me.OK = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cfgUser = New System.Windows.Forms.TextBox()
        Me.cfgPass = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'cfgMembrete
        '
        Me.cfgMembrete.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cfgMembrete.Location = New System.Drawing.Point(22, 39)
        Me.cfgMembrete.Multiline = True
        Me.cfgMembrete.Name = "cfgMembrete"
        Me.cfgMembrete.Size = New System.Drawing.Size(208, 125)
        Me.cfgMembrete.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(23, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(54, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Membrete"
        '
        'cfgVale
        '
        Me.cfgVale.AutoSize = True
        Me.cfgVale.Location = New System.Drawing.Point(22, 189)
        Me.cfgVale.Name = "cfgVale"
        Me.cfgVale.Size = New System.Drawing.Size(82, 17)
        Me.cfgVale.TabIndex = 2
        Me.cfgVale.TabStop = False
        Me.cfgVale.Text = "Modo Vales"
        Me.cfgVale.UseVisualStyleBackColor = True
        '
        'cfgPDF
        '
        Me.cfgPDF.AutoSize = True
        Me.cfgPDF.Location = New System.Drawing.Point(22, 235)
        Me.cfgPDF.Name = "cfgPDF"
        Me.cfgPDF.Size = New System.Drawing.Size(96, 17)
        Me.cfgPDF.TabIndex = 3
        Me.cfgPDF.TabStop = False
        Me.cfgPDF.Text = "Descarga PDF"
        Me.cfgPDF.UseVisualStyleBackColor = True
        '
        'cfgService
        '
        Me.cfgService.AutoSize = True
        Me.cfgService.Location = New System.Drawing.Point(22, 212)
        Me.cfgService.Name = "cfgService"
        Me.cfgService.Size = New System.Drawing.Size(99, 17)
        Me.cfgService.TabIndex = 4
        Me.cfgService.TabStop = False
        Me.cfgService.Text = "Modo Servicios"
        Me.cfgService.UseVisualStyleBackColor = True
        '
        'cfgLogo
        '
        Me.cfgLogo.AutoSize = True
        Me.cfgLogo.Location = New System.Drawing.Point(166, 193)
        Me.cfgLogo.Name = "cfgLogo"
        Me.cfgLogo.Size = New System.Drawing.Size(64, 13)
        Me.cfgLogo.TabIndex = 5
        Me.cfgLogo.TabStop = True
        Me.cfgLogo.Text = "Definir Logo"
        '
        'OK
        '
        Me.OK.Image = CType(resources.GetObject("OK.Image"), System.Drawing.Image)
        Me.OK.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.OK.Location = New System.Drawing.Point(168, 342)
        Me.OK.Name = "OK"
        Me.OK.Size = New System.Drawing.Size(74, 48)
        Me.OK.TabIndex = 6
        Me.OK.Text = "OK"
        Me.OK.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.OK.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(23, 268)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(85, 13)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "RUT Usuario SII"
        '
        'cfgUser
        '
        Me.cfgUser.Location = New System.Drawing.Point(22, 284)
        Me.cfgUser.Name = "cfgUser"
        Me.cfgUser.Size = New System.Drawing.Size(100, 20)
        Me.cfgUser.TabIndex = 8
        '
        'cfgPass
        '
        Me.cfgPass.Location = New System.Drawing.Point(22, 325)
        Me.cfgPass.Name = "cfgPass"
        Me.cfgPass.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.cfgPass.Size = New System.Drawing.Size(100, 20)
        Me.cfgPass.TabIndex = 10
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(23, 309)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(34, 13)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "Clave"
        '
        'MainCFG
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(254, 402)
        Me.Controls.Add(Me.cfgPass)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cfgUser)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.OK)
        Me.Controls.Add(Me.cfgLogo)
        Me.Controls.Add(Me.cfgService)
        Me.Controls.Add(Me.cfgPDF)
        Me.Controls.Add(Me.cfgVale)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cfgMembrete)
        Me.Name = "MainCFG"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Configuracion General"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cfgMembrete As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cfgVale As System.Windows.Forms.CheckBox
    Friend WithEvents cfgPDF As System.Windows.Forms.CheckBox
    Friend WithEvents cfgService As System.Windows.Forms.CheckBox
    Friend WithEvents cfgLogo As System.Windows.Forms.LinkLabel
    Friend WithEvents OK As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cfgUser As System.Windows.Forms.TextBox
    Friend WithEvents cfgPass As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
End Class
