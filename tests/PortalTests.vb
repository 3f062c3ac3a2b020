Imports System.Drawing

''' <summary>Jobs 3 to 8, 12 and 13 on the stand-in portal, through the main window's own handlers.</summary>
Public Class PortalTests

    ''' <summary>Inicio Boleta, then the portal's login filled in by the page itself, as a person would.</summary>
    Private Shared Function LoggedIn() As Global.VelbeFen.VelbeFen
        ' The main window is the shared My.Forms instance, so each test starts from whatever page
        ' and fields the earlier tests left in it.
        Dim main = MainWindow()
        main.bInicio.PerformClick()
        ' Fills and submits the portal's own form in one script, so logging in here does not go
        ' through the program's Entrar Clave.
        Script(main, "document.getElementById('rut').value = '1-9'; document.getElementById('clave').value = 'x'; document.getElementById('ingresar').click();")
        Return main
    End Function

    ''' <summary>Agregar Monto with the amount file, then the portal's Emitir; gives the receipt number.</summary>
    Private Shared Function Issued(main As Global.VelbeFen.VelbeFen) As Integer
        main.bMonto.PerformClick()
        Script(main, "document.getElementById('emitir').click();")
        ' Script returns JSON, so the captured digits come back quoted: a result holding "Folio
        ' 42" gives "42" with its quotes, and Trim drops them before CInt yields 42.
        Dim folio = CInt(Script(main, "/Folio (\d+)/.exec(document.getElementById('resultado').textContent)[1]").Trim(""""c))
        ' xNum is checked through WaitFor, which pumps messages for up to ten seconds, so an
        ' update made by the window's posted calls or timers still counts.
        WaitFor(Function() main.xNum.Text = "Folio " & folio)
        Return folio
    End Function

    Private Shared Function StubLog() As String
        Dim log = Path.Combine(Folder, "stubs.log")
        ' A missing log reads as "", so a WaitFor on its text keeps polling instead of throwing.
        Return If(File.Exists(log), File.ReadAllText(log), "")
    End Function

    <Fact>
    Public Sub EntrarClaveTypesTheLoginFromPassDat()
        Ui.Run(Sub()
                   Dim main = MainWindow()
                   ' Saved again by the settings dialog, so the clave in pass.dat is the protected one.
                   Dim settings = Global.VelbeFen.My.MyProject.Forms.MainCFG
                   settings.Show()
                   settings.OK.PerformClick()
                   main.bInicio.PerformClick()
                   Assert.True(main.bEntrar.Visible)
                   ' A JSON boolean comes back unquoted, so "false" means the login form is
                   ' showing before Entrar Clave.
                   Assert.Equal("false", Script(main, "document.getElementById('login').hidden"))
                   ' SendKeys reaches the window that has the X input focus, which a click gives under a window manager.
                   Process.Start("xdotool", "search --name ^VelbeFen.cl$ windowfocus").WaitForExit()
                   main.bEntrar.PerformClick()
                   Assert.False(main.bEntrar.Visible)
                   ' The keys sent by Entrar Clave reach the page only as messages are pumped, so
                   ' the hidden login is waited for rather than asserted at once.
                   WaitFor(Function() Script(main, "document.getElementById('login').hidden") = "true")
                   ' 12345678K and clave are the two lines Ui writes into pass.dat, so the page
                   ' must hold exactly the saved login.
                   Assert.Equal("""12345678K""", Script(main, "document.getElementById('rut').value"))
                   Assert.Equal("""clave""", Script(main, "document.getElementById('clave').value"))
                   ' The clipboard must also be empty once the login has been typed.
                   Assert.Equal("", Clipboard.GetText())
               End Sub)
    End Sub

    <Fact>
    Public Sub AgregarMontoKeysTheAmountFileAndTheWindowReadsItBack()
        Ui.Run(Sub()
                   Dim main = LoggedIn()
                   ' Cleared first so the WaitFor below can only pass once the window has read the
                   ' amount again.
                   main.xMon.Text = ""
                   main.bMonto.PerformClick()
                   ' 1500 is the line Ui writes into monto.txt, and the page shows it as "$
                   ' 1.500".
                   Assert.Equal("""$ 1.500""", Script(main, "document.getElementById('monto').textContent"))
                   ' Format with "#,#" uses the current culture's group separator, so this
                   ' expected text follows the machine's culture, not the page's dots.
                   WaitFor(Function() main.xMon.Text = "$ " & Format(1500, "#,#"))

                   ' Typed with dots, as amounts in pesos are written, when no amount file is set.
                   Script(main, "document.getElementById('borrar').click();")
                   ' Tag "0" on xApiFile turns off the amount file for this click, and bMonto.Tag
                   ' is emptied so that no amount left there by the Vale or Service tests is in
                   ' play.
                   main.xApiFile.Tag = "0"
                   main.bMonto.Tag = ""
                   Try
                       ' Answer starts its timer before the click, because the click shows a modal
                       ' input box and returns only after that box closes.
                       Answer("1.000+1.500")
                       main.bMonto.PerformClick()
                   Finally
                       ' Restored in Finally because the window is shared and the later tests rely
                       ' on monto.txt being read.
                       main.xApiFile.Tag = "1"
                   End Try
                   ' The typed sum 1.000 + 1.500 gives $ 2.500.
                   Assert.Equal("""$ 2.500""", Script(main, "document.getElementById('monto').textContent"))
               End Sub)
    End Sub

    <Fact>
    Public Sub EmitirGivesTheFolioAndTheReceiptType()
        Ui.Run(Sub()
                   Dim main = LoggedIn()
                   ' Cleared so the assertion below cannot pass on a value left by an earlier
                   ' test.
                   main.xTip.Text = ""
                   Dim folio = Issued(main)
                   Assert.Equal("BA", main.xTip.Text)
                   Script(main, "document.getElementById('exenta').click();")
                   ' Exenta switches the type to BE, which the window picks up from the page,
                   ' hence the wait.
                   WaitFor(Function() main.xTip.Text = "BE")
                   Dim second = Issued(main)
                   ' The second receipt takes the next folio, whatever the first one was.
                   Assert.Equal(folio + 1, second)
               End Sub)
    End Sub

    <Fact>
    Public Sub VerPdfHandsTheReceiptsLinkToExplorer()
        Ui.Run(Sub()
                   Dim main = LoggedIn()
                   Dim folio = Issued(main)
                   main.vPDF.PerformClick()
                   ' The link holds the folio returned by Issued, so it must point to this
                   ' receipt's PDF.
                   WaitFor(Function() StubLog().Contains("explorer.exe (stand-in): asked to open https://eboleta.s3.amazonaws.com/prod/pdf/boleta_folio" & folio & ".pdf"))

                   ' A .pdf link elsewhere is not the receipt's.
                   Script(main, "document.querySelector('#resultado a').href = 'https://www.sii.cl/manual.pdf';")
                   ' One empty answer: exactly one box is expected, a message with nothing to
                   ' type, in place of opening the link.
                   Dim boxes = Answer("")
                   main.vPDF.PerformClick()
                   WaitFor(Function() boxes.Count = 1)
                   Assert.DoesNotContain("manual.pdf", StubLog())
               End Sub)
    End Sub

    <Fact>
    Public Sub ImprimeWritesTheCopyWithIvaAndTheQrOfThePdfLink()
        Ui.Run(Sub()
                   Dim main = LoggedIn()
                   Dim folio = Issued(main)
                   WaitFor(Function() main.xTip.Text = "BA" AndAlso main.xMon.Text = "$ " & Format(1500, "#,#"))
                   ' The printer switch writes to standard error, so the stream is captured here
                   ' and put back in Finally even if the click throws.
                   Dim errors As New StringWriter()
                   Dim standardError = Console.Error
                   Console.SetError(errors)
                   Try
                       main.bCopy.PerformClick()
                   Finally
                       Console.SetError(standardError)
                   End Try
                   ' LastBol.htm and qr.png are read from the working folder that Ui made current.
                   Dim copy = File.ReadAllText("LastBol.htm")
                   Assert.Contains("Boleta Electrónica N <b> " & folio & "</b>", copy)
                   Assert.Contains("iva $ 239 | Total <b>" & main.xMon.Text & "</b>", copy)
                   ' The name in xPrinter is the one passed to WScript.Network as the default
                   ' printer.
                   Assert.Contains("default printer set to " & main.xPrinter.Text, errors.ToString())
                   Using qr As New Bitmap("qr.png")
                       ' ZXing reads the drawn code back, so the check covers the encoded link and
                       ' not only that the file exists.
                       Assert.Equal("https://eboleta.s3.amazonaws.com/prod/pdf/boleta_folio" & folio & ".pdf", New ZXing.BarcodeReader().Decode(qr).Text)
                   End Using

                   ' A .pdf link elsewhere is not the receipt's: the copy is still written.
                   Script(main, "document.querySelector('#resultado a').href = 'https://www.sii.cl/manual.pdf';")
                   ' Deleted first, so Exists below proves a fresh write by this click.
                   File.Delete("LastBol.htm")
                   main.bCopy.PerformClick()
                   Assert.True(File.Exists("LastBol.htm"))
               End Sub)
    End Sub

    <Fact>
    Public Sub SupportOpensTheVendorsPageInTheBrowser()
        Ui.Run(Sub()
                   Dim main = MainWindow()
                   main.Support.PerformClick()
                   Assert.Equal("http://www.vendor.example/soporte.htm", main.eBol.Source.AbsoluteUri)
                   ' The page came back with no text: outerText is read as JSON, here an empty
                   ' string.
                   Assert.Equal("""""", Script(main, "document.documentElement.outerText"))
               End Sub)
    End Sub

    <Fact>
    Public Sub PrintersOpensTheSystemsPrinterSettings()
        Ui.Run(Sub()
                   MainWindow().cPrinters.PerformClick()
                   ' The printer settings call shows only in the log, so the log is polled for its
                   ' line.
                   WaitFor(Function() StubLog().Contains("control (stand-in): asked to open /name Microsoft.DevicesAndPrinters"))
               End Sub)
    End Sub
End Class
