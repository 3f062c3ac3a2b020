' Runs a point-of-sale window that drives the government eBoleta site inside a WebView2 browser
' (eBol) and prints receipt copies and vales through a second browser control (WPrint). Load
' creates any missing config files, checks a local license marker and copies settings into control
' Text and Tag values, which later handlers read as shared state. Entrar pastes the stored RUT and
' clave into the site, and from then on TimerWeb polls VerHtm, which scrapes the amount, folio and
' receipt type into xMon, xNum and xTip. bMonto_Click enters amounts by clicking the site's digit
' buttons, either directly or after the Vale and Service dialogs leave an amount in bMonto.Tag.
' bCopy and ImprimirVale write LastBol.htm, load it into WPrint and print it, switching the
' Windows default printer for the job.
Imports System.IO
Imports System.Text
Imports System.Drawing.Printing
Imports System.Threading
Imports Microsoft.Web.WebView2.Core
Imports ThoughtWorks.QRCode.Codec

Public Class VelbeFen
    ''' <summary>
    ''' Milliseconds since system start, as an Integer, used as the clock for xTime.
    ''' </summary>
    Private Declare Function GetTickCount Lib "kernel32" () As Integer
    '---------------------------------------------------------------
    Private Sub xTime(ByVal N As Integer)
        ' Waits N seconds while still pumping messages, so the form and both browsers keep working
        ' during the pause. For example, N=2 sets a deadline 2000 ms after now, and the loop spins
        ' until the tick count passes it.
        Dim TimeOut As Integer = N * 1000 + GetTickCount
        Do While TimeOut >= GetTickCount
            Application.DoEvents()
        Loop
    End Sub
    '---------------------------------------------------------------
    Private Sub bEntrar_Click(sender As Object, e As EventArgs) Handles bEntrar.Click
        Dim StrFile As IO.StreamReader
        StrFile = New StreamReader("pass.dat", System.Text.Encoding.UTF8)
        Dim MyRut As String = StrFile.ReadLine
        Dim MyPass As String = MainCFG.Clave(StrFile.ReadLine)
        StrFile.Close()

        ' SendKeys types into whatever has focus, so focus is moved into eBol before the pastes.
        ' The sequence assumes the page's field order: RUT, then the clave one TAB later, then
        ' submit two TABs after that.
        SendKeys.Send("{TAB}")

        eBol.Focus()

        ' Text goes in through the clipboard and Ctrl+V rather than typed keys. The 2 second wait
        ' lets the pasted RUT register before focus moves on.
        Clipboard.SetText(MyRut)
        SendKeys.Send("^v")
        xTime(2)
        SendKeys.Send("{TAB}")

        Clipboard.SetText(MyPass)
        SendKeys.Send("^v")
        SendKeys.Send("{TAB}")
        SendKeys.Send("{TAB}")
        SendKeys.Send("{ENTER}")
        ' The keys above are taken during this pause; then the clave is taken off the clipboard.
        xTime(1)
        Clipboard.Clear()

        ' Entrar stays hidden until bInicio shows it again. From here TimerWeb keeps calling
        ' VerHtm.
        bEntrar.Visible = False
        TimerWeb.Enabled = True

    End Sub
    '---------------------------------------------------------------
    Private Sub VelbeFen_Load(sender As Object, e As EventArgs) Handles Me.Load

        ' WPrint is the browser used only for printing. It starts on logo.htm from the startup
        ' folder, while the files below are created in the working directory.
        WPrint.Navigate(Application.StartupPath & "\logo.htm") 'DOC Imprime

        Me.Width = 899

        ' Runs before any config file is touched, and ends the program if validation fails.
        VerificarLicencia()

        Dim CreateStr As StreamWriter
        ' filepass.txt is emptied on every start.
        CreateStr = New StreamWriter("filepass.txt", False, Encoding.UTF8)
        CreateStr.Close()

        ' MustSetup marks a first run with no pass.dat. The setup dialog is opened only after all
        ' defaults exist and cfgAPI.txt is read, and that dialog then ends the program.
        Dim MustSetup As String = ""
        If File.Exists("pass.dat") = False Then
            CreateStr = New StreamWriter("pass.dat", False, Encoding.UTF8)
            CreateStr.WriteLine("00000000-0")
            CreateStr.WriteLine("000")
            CreateStr.Close()
            MustSetup = "OK"
        End If

        If File.Exists("cfgPrintPreview.txt") = False Then
            CreateStr = New StreamWriter("cfgPrintPreview.txt", False, Encoding.UTF8)
            CreateStr.WriteLine("N")
            CreateStr.Close()
        End If

        If File.Exists("logo.htm") = False Then
            CreateStr = New StreamWriter("logo.htm", False, Encoding.UTF8)
            CreateStr.WriteLine("")
            CreateStr.Close()
        End If

        If File.Exists("membrete.txt") = False Then
            CreateStr = New StreamWriter("membrete.txt", False, Encoding.UTF8)
            CreateStr.WriteLine("RazonSocial")
            CreateStr.WriteLine("RUT:")
            CreateStr.WriteLine("Giro")
            CreateStr.WriteLine("Direccion")
            CreateStr.Close()
        End If

        If File.Exists("cfgMainControls.txt") = False Then
            CreateStr = New StreamWriter("cfgMainControls.txt", False, Encoding.UTF8)
            ' Each flag is found later by substring: "Vale=S;" shows AgregaDetalle, "SERVICE=S;"
            ' shows AgregaServicio and "PDF=S;" shows vPDF. The default turns on PDF and Vale
            ' only.
            CreateStr.WriteLine("Configuracion VelbeFen; PDF=S; Vale=S;")
            CreateStr.Close()
        End If

        If File.Exists("cfgCut.txt") = False Then
            CreateStr = New StreamWriter("cfgCut.txt", False, Encoding.UTF8)
            CreateStr.WriteLine("0")
            CreateStr.Close()
        End If

        If File.Exists("cfgVale.txt") = False Then
            CreateStr = New StreamWriter("cfgVale.txt", False, Encoding.UTF8)
            CreateStr.WriteLine("Válido sólo con Boleta adjunta")
            CreateStr.Close()
        End If

        If File.Exists("ListaPrecios.txt") = False Then
            CreateStr = New StreamWriter("ListaPrecios.txt", False, Encoding.UTF8)
            CreateStr.WriteLine("c0001 Artículo de Prueba 100")
            CreateStr.Close()
        End If

        If File.Exists("REC.txt") = False Then
            CreateStr = New StreamWriter("REC.txt", False, Encoding.UTF8)
            CreateStr.WriteLine("N")
            CreateStr.Close()
        End If

        If File.Exists("PlantillaServicios.txt") = False Then
            CreateStr = New StreamWriter("PlantillaServicios.txt", False, Encoding.UTF8)
            CreateStr.WriteLine("Rut: ")
            CreateStr.WriteLine("Nombre: ")
            CreateStr.WriteLine("Prestaciones: ")
            CreateStr.WriteLine("- ")
            CreateStr.Close()
        End If

        Dim StrFile As IO.StreamReader

        If File.Exists("cfgAPI.txt") = True Then
            Dim strApi As IO.StreamReader
            strApi = New StreamReader("cfgAPI.txt", System.Text.Encoding.UTF8)
            xApiFile.Text = strApi.ReadLine
            xApiFile.Tag = strApi.ReadLine
            strApi.Close()
        End If

        If MustSetup = "OK" Then
            cfg_Click(Nothing, Nothing)
        End If

        ' The raw HTML of logo.htm is kept in cfgMembrete.Tag and becomes the top of every printed
        ' copy and vale.
        StrFile = New StreamReader("logo.htm", System.Text.Encoding.UTF8)
        cfgMembrete.Tag = StrFile.ReadToEnd
        StrFile.Close()

        StrFile = New StreamReader("membrete.txt", System.Text.Encoding.UTF8)
        ' The header lines are appended to whatever cfgMembrete.Text already holds; when printed,
        ' the first line is bold.
        cfgMembrete.Text &= StrFile.ReadToEnd  'Invisibles para las boletas
        StrFile.Close()

        Dim strPreview As IO.StreamReader
        strPreview = New StreamReader("cfgPrintPreview.txt", System.Text.Encoding.UTF8)
        ' "S" makes printing show the print dialog; any other value prints directly.
        cfgPrintPreview.Text = strPreview.ReadLine
        strPreview.Close()

        Dim strControls As IO.StreamReader
        strControls = New StreamReader("cfgMainControls.txt", System.Text.Encoding.UTF8)
        Dim MainControls As String = strControls.ReadToEnd
        strControls.Close()

        If InStr(MainControls, "Vale=S;") > 0 Then
            AgregaDetalle.Visible = True
        End If

        If InStr(MainControls, "SERVICE=S;") > 0 Then
            AgregaServicio.Visible = True
        End If

        If InStr(MainControls, "PDF=S;") > 0 Then
            vPDF.Visible = True
        End If

        Dim strCut As IO.StreamReader
        strCut = New StreamReader("cfgCut.txt", System.Text.Encoding.UTF8)
        ' Val keeps only the leading number of the first line, and a non-numeric line gives 0.
        fCut.Text = Val(strCut.ReadLine)
        strCut.Close()

        Dim strVale As IO.StreamReader
        strVale = New StreamReader("cfgVale.txt", System.Text.Encoding.UTF8)
        vText.Text = strVale.ReadLine
        strVale.Close()

        ' Kill raises an error when no file matches the pattern. Resume Next ignores that for this
        ' one statement, and GoTo 0 restores normal error handling.
        On Error Resume Next
        Kill("c:\temp\eBol_*.*")
        On Error GoTo 0

        SetPrinter()

    End Sub

    Private Sub SetPrinter()
        ' Any installed printer whose upper-cased name contains "POS" or "BOL" is written to
        ' xPrinter. When several match, the last one enumerated wins, and with none xPrinter keeps
        ' its designer value.
        For Each Prn As String In PrinterSettings.InstalledPrinters
            If InStr(Prn.ToString.ToUpper, "POS") > 0 Then
                xPrinter.Text = Prn
            End If
            If InStr(Prn.ToString.ToUpper, "BOL") > 0 Then
                xPrinter.Text = Prn
            End If
        Next

    End Sub

    Sub VerificarLicencia()
        ' Seeds Rnd from the system timer, so the code shown in the prompt changes between runs.
        Randomize()

        ' C:\temp is also the folder cleared of eBol_* files during Load.
        If Directory.Exists("C:\ProgramData\windows\") = False Then
            MkDir("C:\ProgramData\windows\")
        End If

        If Directory.Exists("C:\temp\") = False Then
            MkDir("C:\temp\")
        End If

        Dim DLLfile As String = "C:\ProgramData\windows\windowsformb2.dll"

        ' Only the existence of this marker file matters. Once it exists, the prompt below is
        ' skipped on later starts.
        If File.Exists(DLLfile) = False Then

            ' The Single result is rounded when stored in an Integer, giving roughly 999 to
            ' 100999.
            Dim Code As Integer = Rnd() * 100000 + 999 'Diferencia 6d + 1819

            Dim inData As String = InputBox("Código de Validación para [VelbeFen]:" & Code & vbCrLf & vbCrLf & "(envíe foto al WApp de Soporte)")

            ' An empty answer, including Cancel, ends the program.
            If inData = "" Then End

            ' Non-numeric input becomes 0. inData stays a String, so the comparison below converts
            ' it back to a number.
            inData = Val(inData)

            If Int((Code / 6) + 1819) <> inData Then
                MsgBox("Código de Validación erróneo", vbCritical)
                End
            Else
                Dim xSW As New StreamWriter(DLLfile, False)
                xSW.WriteLine("<Style> body {font-family: calibri; font-size: 10pt} </Style> Licencia concedida")
                xSW.Close()
                MsgBox("Validación Aceptada", vbInformation)
            End If

            If File.Exists(DLLfile) = False Then
                MsgBox("Error Decimal Validación", vbCritical)
                End
            End If
        End If

    End Sub
    '---------------------------------------------------------------

    Private Sub bInicio_Click(sender As Object, e As EventArgs) Handles bInicio.Click
        ' Loads the eBoleta home page and shows Entrar again for a new login.
        eBol.CoreWebView2.Navigate("http://eboleta.sii.cl/")
        bEntrar.Visible = True
    End Sub

    Private Function SetDefaultPrinter( _
       ByVal strNewPrinter As String) As Boolean
        Dim objNetwork As Object
        Dim pd As New PrintDocument
        ' The late-bound WScript.Network COM object changes the Windows default printer, which
        ' affects all programs.
        objNetwork = CreateObject("WScript.Network")

        'Coloca la impresora por defecto
        objNetwork.SetDefaultPrinter(strNewPrinter)

        'Se cerciora en el obj. mismo
        pd.DefaultPageSettings.PrinterSettings.PrinterName = strNewPrinter

        While pd.DefaultPageSettings.PrinterSettings.PrinterName <> strNewPrinter
            'Descansar un segundo
            Thread.Sleep(1000)
        End While
        Return True
    End Function
    '---------------------------------------------------------------
    Private Sub TimerWeb_Tick(sender As Object, e As EventArgs) Handles TimerWeb.Tick
        ' TimerWeb is turned on after Entrar and after every completed navigation, and nothing
        ' shown here turns it off.
        VerHtm()
    End Sub
    '---------------------------------------------------------------
    Private Sub cfg_Click(sender As Object, e As EventArgs) Handles cfg.Click
        ' The program exits after the dialog closes, so new settings are read only by the next
        ' Load.
        MainCFG.ShowDialog()
        MsgBox("Reinicie la Aplicación!")
        End
    End Sub
    '---------------------------------------------------------------
    Private Sub eBol_NavigationCompleted(sender As Object, e As CoreWebView2NavigationCompletedEventArgs) Handles eBol.NavigationCompleted
        TimerWeb.Enabled = True
    End Sub
    '---------------------------------------------------------------
    Private Sub AgregaDetalle_Click(sender As Object, e As EventArgs) Handles AgregaDetalle.Click
        ' After the dialog, bMonto.Tag is read as the amount; 0 or a non-numeric value means
        ' nothing is entered.
        Vale.ShowDialog()

        If Val(bMonto.Tag) = 0 Then Exit Sub

        bMonto_Click(Nothing, Nothing)
        ' Clearing Tag after the call is fine because bMonto_Click reads Tag before its first
        ' Await. An empty Tag makes the next manual amount prompt the user.
        bMonto.Tag = ""

        ' "S" asks for a printed vale. It is changed to "x" first so one request gives one
        ' printout.
        If ImpVale.Text = "S" Then
            ImpVale.Text = "x"
            ImprimirVale()
        End If

    End Sub
    '---------------------------------------------------------------
    Private Sub LogoWeb_Click(sender As Object, e As EventArgs) Handles LogoWeb.Click
        eBol.CoreWebView2.Navigate("http://www.vendor.example/")
    End Sub
    '---------------------------------------------------------------
    Private Sub Support_Click(sender As Object, e As EventArgs) Handles Support.Click
        eBol.CoreWebView2.Navigate("http://www.vendor.example/soporte.htm")
    End Sub
    '---------------------------------------------------------------
    Private Sub AgregaServicio_Click(sender As Object, e As EventArgs) Handles AgregaServicio.Click
        ' Same amount handoff as AgregaDetalle_Click, without any vale printing.
        Service.ShowDialog()

        If Val(bMonto.Tag) = 0 Then Exit Sub

        bMonto_Click(Nothing, Nothing)
        bMonto.Tag = ""

    End Sub
    '---------------------------------------------------------------
    Private Sub GenerarQR(ByVal Tx As String)
        Dim qrCodeEncoder As New QRCodeEncoder()
        ' Byte mode with UTF-8 text, 3 pixels per module and error correction level H, the
        ' highest.
        qrCodeEncoder.QRCodeEncodeMode = QRCodeEncoder.ENCODE_MODE.BYTE
        qrCodeEncoder.QRCodeScale = 3
        qrCodeEncoder.QRCodeErrorCorrect = QRCodeEncoder.ERROR_CORRECTION.H
        qrCodeEncoder.QRCodeVersion = 0
        ImgQR.Image = qrCodeEncoder.Encode(Tx, Encoding.UTF8)

        ' qr.png, LastBol.htm and its <img src='qr.png'> all use relative paths, so both files are
        ' written to, and LastBol.htm is loaded from, the working directory.
        ImgQR.Image.Save("qr.png", System.Drawing.Imaging.ImageFormat.Png)

    End Sub
    '---------------------------------------------------------------
    Private Async Function bCopy_ClickAsync(sender As Object, e As EventArgs) As Task Handles bCopy.Click

        ' xNum only reads "Folio n" after VerHtm finds a folio on the page, so this blocks
        ' printing before a receipt exists.
        If InStr(xNum.Text, "Folio") = 0 Then
            MsgBox("No hay boleta por imprimir!", vbExclamation)
            Exit Function
        End If

        ' Builds the copy in this order: style, logo HTML, header lines, date, type-specific
        ' totals, detail, QR image and legal footer.
        Dim MyHtml As String = "<Style> body {margin: 0px; font-family: Segoe UI; font-size: 10pt;} td {font-family: Segoe UI; font-size: 10pt;} </Style>"
        MyHtml &= cfgMembrete.Tag

        ' Split with a String argument uses only its first character, CR. Removing LF first keeps
        ' stray line feeds out of the lines. A trailing CRLF yields an empty last line, which adds
        ' one extra break.
        cfgMembrete.Text = cfgMembrete.Text.Replace(vbLf, "")
        Dim Membrete As String() = cfgMembrete.Text.Split(vbCrLf)
        Dim LineNumber As Integer
        For Each Line As String In Membrete
            LineNumber += 1
            If LineNumber = 1 Then
                MyHtml &= "<b>" & Line & "</b><br>"
            Else
                MyHtml &= Line & "<br>"
            End If
        Next


        MyHtml &= "<br>"
        MyHtml &= "Fecha: <b>" & Date.Now & "</b><br>"

        'Total 14/07/2018
        Dim MonTot As Single = Val(xMon.Text.Replace(".", "").Replace(",", "").Replace(" ", "").Replace("$", ""))
        Dim MonIVA As Single = (MonTot - (MonTot / 1.19))
        MonIVA = Int(MonIVA + 0.5)
        ' BA (afecta) prints the IVA line, BE (exenta) prints only the total, and any other xTip
        ' prints no type block.
        If xTip.Text = "BA" Then
            MyHtml &= "Boleta Electrónica N <b>" & xNum.Text.Replace("Folio", "") & "</b><br>"
            MyHtml &= "Afecta" & "<br>"
            MyHtml &= "iva $ " & MonIVA & " | Total <b>" & xMon.Text & "</b><br>"
        End If
        If xTip.Text = "BE" Then
            MyHtml &= "Boleta Electrónica N <b>" & xNum.Text.Replace("Folio", "") & "</b><br>"
            MyHtml &= "Exenta" & "<br>"
            MyHtml &= "Total <b>" & xMon.Text & "</b><br>"

        End If
        ' htmDetail is inserted as HTML and is cleared once the page has been sent to WPrint.
        MyHtml &= "<br>" & htmDetail.Text
        MyHtml &= "[copia]" & "<br><br><img src='qr.png'><br><br>"

        MyHtml &= "Res. 99 de 2014" & "<br>"
        MyHtml &= "Verifique Documento en SII" & "<br>"

        ' ExecuteScriptAsync returns the HTML as a JSON string. Dropping backslashes turns escaped
        ' \" back into quotes so the link ends at the next quote. Decoding &amp; restores the
        ' link's query separators.
        Dim PageHtml As String = Await eBol.CoreWebView2.ExecuteScriptAsync("document.documentElement.innerHTML")
        PageHtml = PageHtml.Replace("&amp;", "&")
        PageHtml = PageHtml.Replace("\", "")
        Dim PDFfile As String = ""

        Dim findPDF As Integer
        findPDF = InStr(PageHtml, ".pdf")
        ' A .pdf link elsewhere is not the receipt's, and gives an empty QR code as no link does.
        If findPDF > 0 AndAlso InStr(PageHtml, "https://eboleta.s3.amazonaws.com/prod/pdf") > 0 Then
            findPDF = InStr(PageHtml, "https://eboleta.s3.amazonaws.com/prod/pdf")
            PageHtml = Mid(PageHtml, findPDF)
            Dim EndPDF As Integer = InStr(PageHtml, Chr(34))
            PDFfile = Mid(PageHtml, 1, EndPDF - 1)
        End If

        GenerarQR(PDFfile)

        '-----------
        ' A new PrinterSettings reports the current default printer. It is saved here so it can be
        ' put back after printing.
        Dim retPrint As String = New PrinterSettings().PrinterName

        ' WebBrowser.Print uses the Windows default printer, so the receipt printer is made
        ' default for this job.
        SetDefaultPrinter(xPrinter.Text)

        Dim fileWriter As New System.IO.StreamWriter("LastBol.htm", False, System.Text.Encoding.UTF8)
        fileWriter.Write(MyHtml)
        fileWriter.Close()

        WPrint.Navigate("About:blank")

        ' CurDir is the working directory, where LastBol.htm was just written. The folio is added
        ' to the address as a query string.
        WPrint.Navigate(CurDir() & "\LastBol.htm" & "?NUM=" & xNum.Text.Replace("Folio", ""))
        htmDetail.Text = ""
        ' Navigate returns before the page loads, and this one-second pause is the only wait
        ' before printing.
        xTime(1)

        If cfgPrintPreview.Text = "S" Then
            WPrint.ShowPrintDialog()
        Else
            WPrint.Print()
        End If

        SetDefaultPrinter(retPrint)

    End Function
    '---------------------------------------------------------------
    Private Sub ImprimirVale()
        ' Same header as the copy, but with no totals or QR. The text marks it as not valid as a
        ' boleta.
        Dim MyHtml As String = "<Style> body {margin: 0px; font-family: Segoe UI; font-size: 10pt;} td {font-family: Segoe UI; font-size: 10pt;} </Style>"
        MyHtml &= cfgMembrete.Tag

        cfgMembrete.Text = cfgMembrete.Text.Replace(vbLf, "")
        Dim Membrete As String() = cfgMembrete.Text.Split(vbCrLf)
        Dim LineNumber As Integer
        For Each Line As String In Membrete
            LineNumber += 1
            If LineNumber = 1 Then
                MyHtml &= "<b>" & Line & "</b><br>"
            Else
                MyHtml &= Line & "<br>"
            End If
        Next

        MyHtml &= "<br>"
        ' Kept in one variable so the printed date and the CSV log line match exactly.
        Dim TimeStamp As String = Date.Now
        MyHtml &= "Fecha: <b>" & TimeStamp & "</b><br>"

        MyHtml &= "<b>VALE - No válido como Boleta</b><br>"

        MyHtml &= "<br>" & htmDetail.Text
        MyHtml &= "[copia]"

        Dim fileWriter As New System.IO.StreamWriter("LastBol.htm", False, System.Text.Encoding.UTF8)
        fileWriter.Write(MyHtml)
        fileWriter.Close()
        WPrint.Navigate("About:blank")

        WPrint.Navigate(CurDir() & "\LastBol.htm" & "?NUM=" & xNum.Text.Replace("Folio", ""))
        htmDetail.Text = ""
        xTime(1)

        If cfgPrintPreview.Text = "S" Then
            WPrint.ShowPrintDialog()
        Else
            WPrint.Print()
        End If

        If Directory.Exists(Environ("UserProfile") & "\Desktop\RegVales\") = False Then
            MkDir(Environ("UserProfile") & "\Desktop\RegVales\")
        End If

        ' One log file per day under Desktop\RegVales, opened for append, with each line written
        ' as timestamp;ImpVale.Tag in the system's default ANSI encoding.
        Dim LogCsvFile As String = Environ("UserProfile") & "\Desktop\RegVales\" & "Registro" & "[" & Date.Today.ToString("yyyy-MM-dd") & "].csv"
        Dim LogWriter As New StreamWriter(LogCsvFile, True, System.Text.Encoding.Default)
        LogWriter.WriteLine(TimeStamp & ";" & ImpVale.Tag)
        LogWriter.Close()

    End Sub
    Private Async Sub bMonto_Click(sender As Object, e As EventArgs) Handles bMonto.Click
        'Boleta Exenta
        Dim MyMonto As String

        ' When the API file is configured, its first line replaces any amount already in
        ' bMonto.Tag.
        If xApiFile.Text <> "x" And xApiFile.Tag = "1" Then 'Check API STR File
            Dim strLink As New IO.StreamReader(xApiFile.Text, System.Text.Encoding.UTF8)
            bMonto.Tag = Val(strLink.ReadLine)
            strLink.Close()
        End If

        If Val(bMonto.Tag) = 0 Then
            MyMonto = InputBox("Monto $")
        Else
            MyMonto = Val(bMonto.Tag)
        End If

        ' Amounts may be typed as a sum: "1000+500" gives 1500, and dots group thousands: "1.500"
        ' gives 1500. A non-numeric part adds 0, so an empty or cancelled InputBox gives a total of 0.
        Dim MontoItems As String() = MyMonto.Split("+")
        Dim ItemIndex As Integer
        Dim Total As Long
        For ItemIndex = 0 To MontoItems.Count - 1
            ' Val reads only a part's leading number, so "12abc" adds 12.
            Total += Val(MontoItems(ItemIndex).Replace(".", ""))
        Next
        ' Clicks one site button per digit of the total. For example, 1250 clicks 1, 2, 5 and 0 in
        ' turn, and a total of 0 clicks the 0 button once.
        Dim TotalText As String = CStr(Total)
        Dim DigitCount As Integer = Len(TotalText)
        Dim DigitIndex As Integer
        For DigitIndex = 1 To DigitCount
            Dim Digit As String = Mid(TotalText, DigitIndex, 1)
            ' A button matches when its innerHTML contains the digit with a space on each side,
            ' not at position 0. Awaiting each script keeps the clicks in digit order.
            Await eBol.CoreWebView2.ExecuteScriptAsync("var all = document.getElementsByTagName('button'); for(var i = 0, max = all.length; i < max; i++) { var inp = all[i]; if(inp.innerHTML.indexOf(' " & Digit & " ') > 0){inp.click();} }")
        Next
    End Sub

    Private Sub cfgPrint_Click(sender As Object, e As EventArgs) Handles cfgPrint.Click
        ' Same save, switch and restore of the default printer as bCopy, around a print preview.
        Dim retPrint As String = New PrinterSettings().PrinterName

        'Set XP defautl printer
        SetDefaultPrinter(xPrinter.Text)

        MsgBox("1")

        WPrint.ShowPrintPreviewDialog()
        MsgBox("2")

        'Restore defautl printer
        SetDefaultPrinter(retPrint)
    End Sub

    Private Sub cPrinters_Click(sender As Object, e As EventArgs) Handles cPrinters.Click
        ' Opens the Windows Devices and Printers panel so the user can check printer names.
        Shell("control /name Microsoft.DevicesAndPrinters", vbMinimizedFocus)
    End Sub

    Private Async Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Navigate returns before the page loads. The message box holds the code until dismissed,
        ' then the script fills the login fields by element id and clicks the login button.
        eBol.CoreWebView2.Navigate("https://zeusr.sii.cl//AUT2000/InicioAutenticacion/IngresoRutClave.html?https://misiir.sii.cl/cgi_misii/siihome.cgi")
        MsgBox("wait 1")
        Await eBol.CoreWebView2.ExecuteScriptAsync("document.getElementById('rutcntr').value = '11111111-1';")
        Await eBol.CoreWebView2.ExecuteScriptAsync("document.getElementById('clave').value = 'PASSWORD';")
        Await eBol.CoreWebView2.ExecuteScriptAsync("document.getElementById('bt_ingresar').click();")
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        eBol.CoreWebView2.Navigate("https://www4.sii.cl/consdcvinternetui/#/index")
    End Sub

    Private Async Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        ' Setting the value alone does not notify the page's own listeners, so a change event is
        ' dispatched afterwards.
        Await eBol.CoreWebView2.ExecuteScriptAsync("document.getElementsByTagName('SELECT')[0].value = '11111111-1';")
        Await eBol.CoreWebView2.ExecuteScriptAsync("document.getElementsByTagName('SELECT')[0].dispatchEvent(new Event('change'));")
    End Sub

    Private Async Sub vertip()
        ' The result is JSON-encoded, so a string value is shown with its quotes.
        Dim xp As String = Await eBol.CoreWebView2.ExecuteScriptAsync("document.getElementById('input-105').value")
        MsgBox(xp.ToString)
    End Sub

    Private Async Sub VerHtm()
        ' Reads the first "$ " in the page. Of the 12 characters after it, dots are removed and
        ' Val keeps the leading number; for "1.190</span>" that is 1190. Format "#,#" regroups it
        ' with the current culture's separator. Zero or no match leaves xMon unchanged.
        Dim MainCode As String = Await eBol.CoreWebView2.ExecuteScriptAsync("document.documentElement.innerHTML")
        Dim Find As Integer

        Find = InStr(MainCode, "$ ")
        If Find > 0 Then
            Dim SmallCode As String = Mid(MainCode, Find + 2, 12)
            SmallCode = SmallCode.Replace(".", "")
            If Val(SmallCode) > 0 Then
                xMon.Text = "$ " & Format(Val(SmallCode), "#,#")
            End If
        End If
        Find = InStr(MainCode, "_folio")
        If Find > 0 Then
            ' Val reads the number right after "_folio" in the 30-character slice. Anything else
            ' there gives 0, shown as "Folio 0".
            Dim SmallCode As String = Mid(MainCode, Find, 30)
            SmallCode = SmallCode.Replace("_folio", "")
            SmallCode = Val(SmallCode)
            xNum.Text = "Folio " & SmallCode
        End If

        '----------------------
        MainCode = Await eBol.CoreWebView2.ExecuteScriptAsync("document.documentElement.outerText")
        Find = InStr(MainCode, "Boleta exenta")
        If Find > 0 Then
            xTip.Text = "BE"
        End If

        Find = InStr(MainCode, "Boleta afecta")
        If Find > 0 Then
            xTip.Text = "BA"
        End If

    End Sub
    '---------------------------------------------------------------
    Private Async Sub vPDF_Click(sender As Object, e As EventArgs) Handles vPDF.Click
        ' Finds the receipt PDF link the same way bCopy does and passes it to explorer.exe to
        ' open.
        Dim MainCode As String = Await eBol.CoreWebView2.ExecuteScriptAsync("document.documentElement.innerHTML")
        MainCode = MainCode.Replace("&amp;", "&")
        MainCode = MainCode.Replace("\", "")
        Dim Find As Integer = InStr(MainCode, ".pdf")
        If Find > 0 AndAlso InStr(MainCode, "https://eboleta.s3.amazonaws.com/prod/pdf") > 0 Then

            Find = InStr(MainCode, "https://eboleta.s3.amazonaws.com/prod/pdf")
            MainCode = Mid(MainCode, Find)
            Dim EndFind As Integer = InStr(MainCode, Chr(34))
            Dim ResultPDF As String = Mid(MainCode, 1, EndFind - 1)

            Shell("explorer.exe " & Chr(34) & ResultPDF & Chr(34), vbMinimizedFocus)
        Else
            MsgBox("No hay pdf disponible", vbExclamation)
        End If
    End Sub
End Class
