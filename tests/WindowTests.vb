Imports System.Reflection

''' <summary>Jobs 1, 2, 9 and 10: the start, the settings dialog, and the Vale and Service dialogs.</summary>
Public Class WindowTests

    ''' <summary>
    ''' OnPreviewKeyDown is protected, so it is called through reflection; it raises PreviewKeyDown
    ''' as if Enter were pressed, needing neither keyboard focus nor a real key, but it raises no
    ''' KeyDown or KeyPress.
    ''' </summary>
    Private Shared Sub PressEnter(box As TextBox)
        GetType(Control).GetMethod("OnPreviewKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(box, {New PreviewKeyDownEventArgs(Keys.Enter)})
    End Sub

    <Fact>
    Public Sub StartWritesTheDefaultFilesAndShowsTheButtonsOfItsModeFlags()
        Ui.Run(Sub()
                   ' A fresh subfolder holds only what the next lines write, so the window has to
                   ' create every default file itself; Finally returns to the shared folder that
                   ' the other tests use.
                   Environment.CurrentDirectory = Directory.CreateDirectory(Path.Combine(Folder, "start")).FullName
                   Try
                       File.WriteAllText("C:\ProgramData\windows\windowsformb2.dll", "")
                       File.WriteAllText("pass.dat", "1-9" & vbLf & "x" & vbLf)
                       ' Only the SERVICE flag is on, so the asserts below expect Servicio shown
                       ' and Detalle and PDF hidden.
                       File.WriteAllText("cfgMainControls.txt", ";SERVICE=S;" & vbLf)
                       ' A new instance rather than the My.Forms one, so the shared main window
                       ' keeps its state and this one is disposed at the end.
                       Using window As New Global.VelbeFen.VelbeFen()
                           window.Show()
                           For Each name In {"filepass.txt", "cfgPrintPreview.txt", "logo.htm", "membrete.txt", "cfgCut.txt", "cfgVale.txt", "ListaPrecios.txt", "REC.txt", "PlantillaServicios.txt"}
                               Assert.True(File.Exists(name), name)
                           Next
                           Assert.StartsWith("RazonSocial", window.cfgMembrete.Text)
                           Assert.True(window.AgregaServicio.Visible)
                           Assert.False(window.AgregaDetalle.Visible)
                           Assert.False(window.vPDF.Visible)
                           ' The default printer's name, upper-cased, must contain POS.
                           Assert.Contains("POS", window.xPrinter.Text.ToUpper())
                       End Using
                   Finally
                       Environment.CurrentDirectory = Folder
                   End Try
               End Sub)
    End Sub

    <Fact>
    Public Sub SettingsSaveTheCleanedRutAndTheModeFlagsAndShowThemAgain()
        Ui.Run(Sub()
                   MainWindow()
                   Dim settings = Global.VelbeFen.My.MyProject.Forms.MainCFG
                   settings.Show()
                   settings.cfgMembrete.Text = "Almacen Sur"
                   ' The rut is typed with dots, a dash and a lower-case k, and is expected back
                   ' as 12345678K.
                   settings.cfgUser.Text = "12.345.678-k"
                   settings.cfgPass.Text = "clave"
                   settings.cfgVale.Checked = True
                   settings.cfgPDF.Checked = True
                   settings.cfgService.Checked = False
                   settings.OK.PerformClick()
                   Dim saved = File.ReadAllLines("pass.dat")
                   Assert.Equal("12345678K", saved(0))
                   ' The clave must not be kept in pass.dat as it was typed.
                   Assert.DoesNotContain("clave", saved(1))
                   ' Only the checked flags are written, Vale before PDF, and the unchecked
                   ' Service leaves no entry.
                   Assert.Equal(";Vale=S;PDF=S;", File.ReadAllLines("cfgMainControls.txt")(0))
                   Assert.Equal("Almacen Sur", File.ReadAllText("membrete.txt"))

                   ' After OK, My.Forms hands out a new instance, so its fields can only come from
                   ' the saved files.
                   Dim again = Global.VelbeFen.My.MyProject.Forms.MainCFG
                   Assert.NotSame(settings, again)
                   again.Show()
                   Assert.Equal("12345678K", again.cfgUser.Text)
                   ' The clave comes back readable in the field even though the file does not hold
                   ' it as typed.
                   Assert.Equal("clave", again.cfgPass.Text)
                   Assert.Equal("Almacen Sur", again.cfgMembrete.Text)
                   Assert.True(again.cfgVale.Checked AndAlso again.cfgPDF.Checked)
                   Assert.False(again.cfgService.Checked)
                   again.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub ValeBuildsTheDetailFromThePriceListAndSendsItToTheMainWindow()
        Ui.Run(Sub()
                   Dim vale = Global.VelbeFen.My.MyProject.Forms.Vale
                   vale.Show()
                   ' The upper-case C0001 must find the list's c0001 line.
                   vale.TBusk.Text = "C0001"
                   vale.xPor.Text = "2"
                   PressEnter(vale.TBusk)
                   ' 2 × 500 = 1000: the line reads name, quantity x unit price, then $ and the
                   ' line total.
                   Assert.Equal("Pan blanco  2 x 500 $ 1000", vale.Compra.Items(0))
                   ' The quantity goes back to 1 once a line is added.
                   Assert.Equal("1", vale.xPor.Text)

                   ' Text inside a line lists the lines that hold it, to pick from.
                   vale.TBusk.Text = "pan"
                   PressEnter(vale.TBusk)
                   ' Both lines holding "Pan" are listed for "pan", in the price list's order.
                   Assert.Equal({"c0001 Pan blanco 500", "x9 Pan integral 700"}, vale.Cinta.Items.Cast(Of String)())
                   vale.Cinta.SelectedIndex = 1
                   Assert.Equal("Pan integral  1 x 700 $ 700", vale.Compra.Items(1))
                   ' 1000 + 700 = 1700.
                   Assert.Equal("1700", vale.Total.Text)

                   ' A price with dots and a space after it, and a free line whose text holds "$".
                   vale.TBusk.Text = "z7"
                   PressEnter(vale.TBusk)
                   ' "1.200 ", with a dot and a trailing space, is taken as 1200.
                   Assert.Equal("Queso  1 x 1.200 $ 1200", vale.Compra.Items(2))
                   ' Set before the click, since Textor's input boxes are modal: first the line's
                   ' text, then its amount.
                   Answer("Pack $5", "1.500")
                   vale.Textor.PerformClick()
                   Assert.Equal("Pack $5 $ 1500", vale.Compra.Items(3))
                   ' 1000 + 700 + 1200 + 1500 = 4400.
                   Assert.Equal("4400", vale.Total.Text)

                   vale.Compra.SelectedIndex = 0
                   vale.Quita.PerformClick()
                   Assert.Equal(3, vale.Compra.Items.Count)
                   ' Removing the first line takes off its 1000: 4400 − 1000 = 3400.
                   Assert.Equal("3400", vale.Total.Text)

                   vale.ImprimeVale.PerformClick()
                   ' The HTML detail lands in the main window, with the total formatted using the
                   ' culture's group separator.
                   Assert.Contains("<tr><td>Pan integral  1 x 700 <td align=right> 700<tr><td>Queso  1 x 1.200 <td align=right> 1200<tr><td>Pack $5 <td align=right> 1500</table><br>Total $ " & Format(3400, "#,#"), MainWindow().htmDetail.Text)
                   ' The amount reaches the main window as bMonto's Tag, in digits only.
                   Assert.Equal("3400", MainWindow().bMonto.Tag)
                   ' The dialog hides itself after sending, the case that EnableUsableForms
                   ' handles.
                   Assert.False(vale.Visible)
               End Sub)
    End Sub

    <Fact>
    Public Sub ImpValeWritesTheVoucherBeforePrintingIt()
        Ui.Run(Sub()
                   Dim main = MainWindow()
                   ' Runs inside Agregar Detalle's modal dialog once it can be used, as a person would use it.
                   Dim vale = Global.VelbeFen.My.MyProject.Forms.Vale
                   ' A Forms timer ticks inside the modal dialog's message loop, so it can act
                   ' while AgregaDetalle's click is still blocked.
                   Dim person As New Timer With {.Interval = 100}
                   AddHandler person.Tick, Sub()
                                               ' CanSelect stays false until the dialog is enabled,
                                               ' which EnableUsableForms does on Idle for the
                                               ' dialog shown last.
                                               If Not (vale.Visible AndAlso vale.ImpValeFake.CanSelect) Then Return
                                               person.Stop()
                                               vale.TBusk.Text = "c0002"
                                               PressEnter(vale.TBusk)
                                               vale.ImpValeFake.PerformClick()
                                           End Sub
                   person.Start()
                   ' Record.Exception keeps the print failure so that the voucher file can still
                   ' be checked.
                   Dim printing = Record.Exception(Sub() main.AgregaDetalle.PerformClick())
                   Assert.IsType(Of NotImplementedException)(printing) ' Mono's WebBrowser.Print: Windows only
                   ' ImpVale must read "x" after the voucher is printed.
                   Assert.Equal("x", main.ImpVale.Text)
                   ' The voucher is on disk although printing threw, which shows it was written
                   ' first.
                   Dim voucher = File.ReadAllText("LastBol.htm")
                   Assert.Contains("<b>VALE - No válido como Boleta</b>", voucher)
                   ' c0002 is one unit at 900, so the total is 900.
                   Assert.Contains("<tr><td>Leche entera  1 x 900 <td align=right> 900</table><br>Total $ 900", voucher)
               End Sub)
    End Sub

    <Fact>
    Public Sub ServiceSendsItsTextAndTotalToTheMainWindow()
        Ui.Run(Sub()
                   ' A short template, so the dialog's starting text is known.
                   File.WriteAllText("PlantillaServicios.txt", "Rut: ")
                   Dim service = Global.VelbeFen.My.MyProject.Forms.Service
                   service.Show()
                   Assert.Equal("Rut: ", service.xTexto.Text)
                   ' The CrLf line break is expected back as <br> in the detail.
                   service.xTexto.Text = "Rut: 1-9" & vbCrLf & "Nombre: Ana"
                   ' Letters and dots are dropped from the total: "15.000abc" gives 15000.
                   service.Total.Text = "15.000abc"
                   service.ImprimeVale.PerformClick()
                   Assert.Contains("<tr><td>Rut: 1-9<br>Nombre: Ana</table>", MainWindow().htmDetail.Text)
                   Assert.Equal("15000", MainWindow().bMonto.Tag)
                   Assert.False(service.Visible)
               End Sub)
    End Sub
End Class
