<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class VelbeFen
    Inherits System.Windows.Forms.Form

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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(VelbeFen))
        Me.eBol = New Microsoft.Web.WebView2.WinForms.WebView2()
        Me.bEntrar = New System.Windows.Forms.Button()
        Me.bInicio = New System.Windows.Forms.Button()
        Me.dL = New System.Windows.Forms.TextBox()
        Me.dW = New System.Windows.Forms.TextBox()
        Me.bCopy = New System.Windows.Forms.Button()
        Me.LogoWeb = New System.Windows.Forms.PictureBox()
        Me.xNum = New System.Windows.Forms.Label()
        Me.xMon = New System.Windows.Forms.Label()
        Me.TimerWeb = New System.Windows.Forms.Timer(Me.components)
        Me.cfg = New System.Windows.Forms.Button()
        Me.vPDF = New System.Windows.Forms.Button()
        Me.advertise = New System.Windows.Forms.Label()
        Me.bMonto = New System.Windows.Forms.Button()
        Me.AgregaDetalle = New System.Windows.Forms.Button()
        Me.xTip = New System.Windows.Forms.Label()
        Me.fCut = New System.Windows.Forms.Label()
        Me.vText = New System.Windows.Forms.Label()
        Me.Support = New System.Windows.Forms.Button()
        Me.xTipAdd = New System.Windows.Forms.Label()
        Me.cfgMembrete = New System.Windows.Forms.TextBox()
        Me.xPrinter = New System.Windows.Forms.Label()
        Me.AgregaServicio = New System.Windows.Forms.Button()
        Me.xRec = New System.Windows.Forms.Label()
        Me.xApiFile = New System.Windows.Forms.Label()
        Me.ImgQR = New System.Windows.Forms.PictureBox()
        Me.WPrint = New System.Windows.Forms.WebBrowser()
        Me.cfgPrint = New System.Windows.Forms.Button()
        Me.htmDetail = New System.Windows.Forms.Label()
        Me.cPrinters = New System.Windows.Forms.Button()
        Me.cfgPrintPreview = New System.Windows.Forms.Label()
        Me.ImpVale = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        CType(Me.LogoWeb, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgQR, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'eBol
        '
        Me.eBol.BackColor = System.Drawing.Color.Black
        Me.eBol.CreationProperties = Nothing
        Me.eBol.Location = New System.Drawing.Point(141, 12)
        Me.eBol.Name = "eBol"
        Me.eBol.Size = New System.Drawing.Size(727, 650)
        Me.eBol.Source = New System.Uri("https://eboleta.sii.cl/", System.UriKind.Absolute)
        Me.eBol.TabIndex = 0
        Me.eBol.ZoomFactor = 1.0R
        '
        'bEntrar
        '
        Me.bEntrar.Image = CType(resources.GetObject("bEntrar.Image"), System.Drawing.Image)
        Me.bEntrar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.bEntrar.Location = New System.Drawing.Point(10, 193)
        Me.bEntrar.Name = "bEntrar"
        Me.bEntrar.Size = New System.Drawing.Size(123, 70)
        Me.bEntrar.TabIndex = 1
        Me.bEntrar.TabStop = False
        Me.bEntrar.Text = "Entrar Clave"
        Me.bEntrar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.bEntrar.UseVisualStyleBackColor = True
        '
        'bInicio
        '
        Me.bInicio.Image = CType(resources.GetObject("bInicio.Image"), System.Drawing.Image)
        Me.bInicio.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.bInicio.Location = New System.Drawing.Point(10, 135)
        Me.bInicio.Name = "bInicio"
        Me.bInicio.Size = New System.Drawing.Size(123, 52)
        Me.bInicio.TabIndex = 4
        Me.bInicio.TabStop = False
        Me.bInicio.Text = "Inicio Boleta"
        Me.bInicio.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.bInicio.UseVisualStyleBackColor = True
        '
        'dL
        '
        Me.dL.Location = New System.Drawing.Point(10, 588)
        Me.dL.Name = "dL"
        Me.dL.Size = New System.Drawing.Size(52, 20)
        Me.dL.TabIndex = 5
        Me.dL.Text = "197"
        Me.dL.Visible = False
        '
        'dW
        '
        Me.dW.Location = New System.Drawing.Point(68, 588)
        Me.dW.Name = "dW"
        Me.dW.Size = New System.Drawing.Size(48, 20)
        Me.dW.TabIndex = 6
        Me.dW.Text = "310"
        Me.dW.Visible = False
        '
        'bCopy
        '
        Me.bCopy.Image = CType(resources.GetObject("bCopy.Image"), System.Drawing.Image)
        Me.bCopy.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.bCopy.Location = New System.Drawing.Point(10, 368)
        Me.bCopy.Name = "bCopy"
        Me.bCopy.Size = New System.Drawing.Size(123, 42)
        Me.bCopy.TabIndex = 7
        Me.bCopy.TabStop = False
        Me.bCopy.Text = "Imprime"
        Me.bCopy.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.bCopy.UseVisualStyleBackColor = True
        '
        'LogoWeb
        '
        Me.LogoWeb.Image = CType(resources.GetObject("LogoWeb.Image"), System.Drawing.Image)
        Me.LogoWeb.Location = New System.Drawing.Point(12, 12)
        Me.LogoWeb.Name = "LogoWeb"
        Me.LogoWeb.Size = New System.Drawing.Size(123, 117)
        Me.LogoWeb.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.LogoWeb.TabIndex = 8
        Me.LogoWeb.TabStop = False
        '
        'xNum
        '
        Me.xNum.AutoSize = True
        Me.xNum.Location = New System.Drawing.Point(7, 330)
        Me.xNum.Name = "xNum"
        Me.xNum.Size = New System.Drawing.Size(49, 13)
        Me.xNum.TabIndex = 9
        Me.xNum.Text = "xNumero"
        '
        'xMon
        '
        Me.xMon.AutoSize = True
        Me.xMon.Location = New System.Drawing.Point(7, 352)
        Me.xMon.Name = "xMon"
        Me.xMon.Size = New System.Drawing.Size(42, 13)
        Me.xMon.TabIndex = 10
        Me.xMon.Text = "xMonto"
        '
        'TimerWeb
        '
        Me.TimerWeb.Interval = 1000
        '
        'cfg
        '
        Me.cfg.Image = CType(resources.GetObject("cfg.Image"), System.Drawing.Image)
        Me.cfg.Location = New System.Drawing.Point(12, 620)
        Me.cfg.Name = "cfg"
        Me.cfg.Size = New System.Drawing.Size(41, 42)
        Me.cfg.TabIndex = 13
        Me.cfg.TabStop = False
        Me.cfg.UseVisualStyleBackColor = True
        '
        'vPDF
        '
        Me.vPDF.Image = CType(resources.GetObject("vPDF.Image"), System.Drawing.Image)
        Me.vPDF.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.vPDF.Location = New System.Drawing.Point(10, 416)
        Me.vPDF.Name = "vPDF"
        Me.vPDF.Size = New System.Drawing.Size(123, 42)
        Me.vPDF.TabIndex = 14
        Me.vPDF.TabStop = False
        Me.vPDF.Text = "Ver PDF"
        Me.vPDF.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.vPDF.UseVisualStyleBackColor = True
        Me.vPDF.Visible = False
        '
        'advertise
        '
        Me.advertise.AutoSize = True
        Me.advertise.Location = New System.Drawing.Point(142, 665)
        Me.advertise.Name = "advertise"
        Me.advertise.Size = New System.Drawing.Size(534, 13)
        Me.advertise.TabIndex = 16
        Me.advertise.Text = "VelbeFen es una interface que asiste al portal gratuito del SII y su funcionami" &
    "ento depende totalmente de este."
        '
        'bMonto
        '
        Me.bMonto.Image = CType(resources.GetObject("bMonto.Image"), System.Drawing.Image)
        Me.bMonto.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.bMonto.Location = New System.Drawing.Point(10, 269)
        Me.bMonto.Name = "bMonto"
        Me.bMonto.Size = New System.Drawing.Size(123, 49)
        Me.bMonto.TabIndex = 19
        Me.bMonto.TabStop = False
        Me.bMonto.Text = "Agregar Monto"
        Me.bMonto.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.bMonto.UseVisualStyleBackColor = True
        '
        'AgregaDetalle
        '
        Me.AgregaDetalle.Image = CType(resources.GetObject("AgregaDetalle.Image"), System.Drawing.Image)
        Me.AgregaDetalle.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.AgregaDetalle.Location = New System.Drawing.Point(10, 464)
        Me.AgregaDetalle.Name = "AgregaDetalle"
        Me.AgregaDetalle.Size = New System.Drawing.Size(123, 42)
        Me.AgregaDetalle.TabIndex = 20
        Me.AgregaDetalle.TabStop = False
        Me.AgregaDetalle.Text = "Agregar Detalle"
        Me.AgregaDetalle.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.AgregaDetalle.UseVisualStyleBackColor = True
        Me.AgregaDetalle.Visible = False
        '
        'xTip
        '
        Me.xTip.AutoSize = True
        Me.xTip.ForeColor = System.Drawing.Color.White
        Me.xTip.Location = New System.Drawing.Point(106, 330)
        Me.xTip.Name = "xTip"
        Me.xTip.Size = New System.Drawing.Size(27, 13)
        Me.xTip.TabIndex = 21
        Me.xTip.Text = "xTip"
        '
        'fCut
        '
        Me.fCut.AutoSize = True
        Me.fCut.Location = New System.Drawing.Point(919, 91)
        Me.fCut.Name = "fCut"
        Me.fCut.Size = New System.Drawing.Size(13, 13)
        Me.fCut.TabIndex = 23
        Me.fCut.Text = "0"
        '
        'vText
        '
        Me.vText.AutoSize = True
        Me.vText.Location = New System.Drawing.Point(919, 65)
        Me.vText.Name = "vText"
        Me.vText.Size = New System.Drawing.Size(20, 13)
        Me.vText.TabIndex = 24
        Me.vText.Text = "vT"
        '
        'Support
        '
        Me.Support.Image = CType(resources.GetObject("Support.Image"), System.Drawing.Image)
        Me.Support.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Support.Location = New System.Drawing.Point(94, 620)
        Me.Support.Name = "Support"
        Me.Support.Size = New System.Drawing.Size(41, 42)
        Me.Support.TabIndex = 25
        Me.Support.TabStop = False
        Me.Support.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Support.UseVisualStyleBackColor = True
        '
        'xTipAdd
        '
        Me.xTipAdd.AutoSize = True
        Me.xTipAdd.Location = New System.Drawing.Point(919, 38)
        Me.xTipAdd.Name = "xTipAdd"
        Me.xTipAdd.Size = New System.Drawing.Size(46, 13)
        Me.xTipAdd.TabIndex = 26
        Me.xTipAdd.Text = "xTipAdd"
        '
        'cfgMembrete
        '
        Me.cfgMembrete.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.cfgMembrete.Location = New System.Drawing.Point(922, 107)
        Me.cfgMembrete.Multiline = True
        Me.cfgMembrete.Name = "cfgMembrete"
        Me.cfgMembrete.ReadOnly = True
        Me.cfgMembrete.Size = New System.Drawing.Size(318, 125)
        Me.cfgMembrete.TabIndex = 27
        Me.cfgMembrete.TabStop = False
        '
        'xPrinter
        '
        Me.xPrinter.AutoSize = True
        Me.xPrinter.Location = New System.Drawing.Point(919, 12)
        Me.xPrinter.Name = "xPrinter"
        Me.xPrinter.Size = New System.Drawing.Size(42, 13)
        Me.xPrinter.TabIndex = 28
        Me.xPrinter.Text = "xPrinter"
        '
        'AgregaServicio
        '
        Me.AgregaServicio.Image = CType(resources.GetObject("AgregaServicio.Image"), System.Drawing.Image)
        Me.AgregaServicio.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.AgregaServicio.Location = New System.Drawing.Point(10, 512)
        Me.AgregaServicio.Name = "AgregaServicio"
        Me.AgregaServicio.Size = New System.Drawing.Size(123, 42)
        Me.AgregaServicio.TabIndex = 29
        Me.AgregaServicio.TabStop = False
        Me.AgregaServicio.Text = "Agrega Servicio"
        Me.AgregaServicio.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.AgregaServicio.UseVisualStyleBackColor = True
        Me.AgregaServicio.Visible = False
        '
        'xRec
        '
        Me.xRec.AutoSize = True
        Me.xRec.ForeColor = System.Drawing.Color.White
        Me.xRec.Location = New System.Drawing.Point(12, 661)
        Me.xRec.Name = "xRec"
        Me.xRec.Size = New System.Drawing.Size(12, 13)
        Me.xRec.TabIndex = 31
        Me.xRec.Text = "x"
        Me.xRec.Visible = False
        '
        'xApiFile
        '
        Me.xApiFile.AutoSize = True
        Me.xApiFile.Location = New System.Drawing.Point(919, 235)
        Me.xApiFile.Name = "xApiFile"
        Me.xApiFile.Size = New System.Drawing.Size(12, 13)
        Me.xApiFile.TabIndex = 32
        Me.xApiFile.Text = "x"
        '
        'ImgQR
        '
        Me.ImgQR.Location = New System.Drawing.Point(923, 256)
        Me.ImgQR.Name = "ImgQR"
        Me.ImgQR.Size = New System.Drawing.Size(45, 52)
        Me.ImgQR.TabIndex = 33
        Me.ImgQR.TabStop = False
        '
        'WPrint
        '
        Me.WPrint.Location = New System.Drawing.Point(923, 314)
        Me.WPrint.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WPrint.Name = "WPrint"
        Me.WPrint.Size = New System.Drawing.Size(288, 348)
        Me.WPrint.TabIndex = 35
        Me.WPrint.TabStop = False
        Me.WPrint.Url = New System.Uri("", System.UriKind.Relative)
        '
        'cfgPrint
        '
        Me.cfgPrint.Image = CType(resources.GetObject("cfgPrint.Image"), System.Drawing.Image)
        Me.cfgPrint.Location = New System.Drawing.Point(53, 620)
        Me.cfgPrint.Name = "cfgPrint"
        Me.cfgPrint.Size = New System.Drawing.Size(41, 42)
        Me.cfgPrint.TabIndex = 36
        Me.cfgPrint.TabStop = False
        Me.cfgPrint.UseVisualStyleBackColor = True
        '
        'htmDetail
        '
        Me.htmDetail.AutoSize = True
        Me.htmDetail.Location = New System.Drawing.Point(974, 256)
        Me.htmDetail.Name = "htmDetail"
        Me.htmDetail.Size = New System.Drawing.Size(12, 13)
        Me.htmDetail.TabIndex = 37
        Me.htmDetail.Text = "x"
        '
        'cPrinters
        '
        Me.cPrinters.Location = New System.Drawing.Point(1065, 12)
        Me.cPrinters.Name = "cPrinters"
        Me.cPrinters.Size = New System.Drawing.Size(100, 21)
        Me.cPrinters.TabIndex = 38
        Me.cPrinters.TabStop = False
        Me.cPrinters.Text = "Printers"
        Me.cPrinters.UseVisualStyleBackColor = True
        '
        'cfgPrintPreview
        '
        Me.cfgPrintPreview.AutoSize = True
        Me.cfgPrintPreview.ForeColor = System.Drawing.Color.White
        Me.cfgPrintPreview.Location = New System.Drawing.Point(30, 661)
        Me.cfgPrintPreview.Name = "cfgPrintPreview"
        Me.cfgPrintPreview.Size = New System.Drawing.Size(12, 13)
        Me.cfgPrintPreview.TabIndex = 39
        Me.cfgPrintPreview.Text = "x"
        Me.cfgPrintPreview.Visible = False
        '
        'ImpVale
        '
        Me.ImpVale.AutoSize = True
        Me.ImpVale.ForeColor = System.Drawing.Color.White
        Me.ImpVale.Location = New System.Drawing.Point(48, 665)
        Me.ImpVale.Name = "ImpVale"
        Me.ImpVale.Size = New System.Drawing.Size(12, 13)
        Me.ImpVale.TabIndex = 40
        Me.ImpVale.Text = "x"
        Me.ImpVale.Visible = False
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(10, 560)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(52, 39)
        Me.Button1.TabIndex = 41
        Me.Button1.Text = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(62, 560)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(54, 39)
        Me.Button2.TabIndex = 42
        Me.Button2.Text = "Button2"
        Me.Button2.UseVisualStyleBackColor = True
        Me.Button2.Visible = False
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(122, 560)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(13, 39)
        Me.Button3.TabIndex = 43
        Me.Button3.Text = "Button3"
        Me.Button3.UseVisualStyleBackColor = True
        Me.Button3.Visible = False
        '
        'VelbeFen
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ClientSize = New System.Drawing.Size(885, 683)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.ImpVale)
        Me.Controls.Add(Me.cfgPrintPreview)
        Me.Controls.Add(Me.cPrinters)
        Me.Controls.Add(Me.htmDetail)
        Me.Controls.Add(Me.cfgPrint)
        Me.Controls.Add(Me.WPrint)
        Me.Controls.Add(Me.ImgQR)
        Me.Controls.Add(Me.xApiFile)
        Me.Controls.Add(Me.xRec)
        Me.Controls.Add(Me.AgregaServicio)
        Me.Controls.Add(Me.xPrinter)
        Me.Controls.Add(Me.cfgMembrete)
        Me.Controls.Add(Me.xTipAdd)
        Me.Controls.Add(Me.Support)
        Me.Controls.Add(Me.vText)
        Me.Controls.Add(Me.fCut)
        Me.Controls.Add(Me.xTip)
        Me.Controls.Add(Me.AgregaDetalle)
        Me.Controls.Add(Me.bMonto)
        Me.Controls.Add(Me.advertise)
        Me.Controls.Add(Me.vPDF)
        Me.Controls.Add(Me.cfg)
        Me.Controls.Add(Me.xMon)
        Me.Controls.Add(Me.xNum)
        Me.Controls.Add(Me.LogoWeb)
        Me.Controls.Add(Me.bCopy)
        Me.Controls.Add(Me.dW)
        Me.Controls.Add(Me.dL)
        Me.Controls.Add(Me.bInicio)
        Me.Controls.Add(Me.bEntrar)
        Me.Controls.Add(Me.eBol)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "VelbeFen"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "VelbeFen.cl"
        CType(Me.LogoWeb, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgQR, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents eBol As Microsoft.Web.WebView2.WinForms.WebView2
    Friend WithEvents bEntrar As Button
    Friend WithEvents bInicio As Button
    Friend WithEvents dL As TextBox
    Friend WithEvents dW As TextBox
    Friend WithEvents bCopy As Button
    Friend WithEvents LogoWeb As PictureBox
    Friend WithEvents xNum As Label
    Friend WithEvents xMon As Label
    Friend WithEvents TimerWeb As Timer
    Friend WithEvents cfg As Button
    Friend WithEvents vPDF As Button
    Friend WithEvents advertise As Label
    Friend WithEvents bMonto As Button
    Friend WithEvents AgregaDetalle As Button
    Friend WithEvents xTip As Label
    Friend WithEvents fCut As Label
    Friend WithEvents vText As Label
    Friend WithEvents Support As Button
    Friend WithEvents xTipAdd As Label
    Friend WithEvents cfgMembrete As TextBox
    Friend WithEvents xPrinter As Label
    Friend WithEvents AgregaServicio As Button
    Friend WithEvents xRec As Label
    Friend WithEvents xApiFile As Label
    Friend WithEvents ImgQR As PictureBox
    Friend WithEvents WPrint As WebBrowser
    Friend WithEvents cfgPrint As Button
    Friend WithEvents htmDetail As Label
    Friend WithEvents cPrinters As Button
    Friend WithEvents cfgPrintPreview As Label
    Friend WithEvents ImpVale As Label
    Friend WithEvents Button1 As Button
    Friend WithEvents Button2 As Button
    Friend WithEvents Button3 As Button
End Class
