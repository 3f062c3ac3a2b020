' Runs a sales voucher: it loads the price list file into memory once, lets the user find items by
' typed text or by picking a partial match, and adds priced lines times a quantity to the purchase
' list. Each purchase line ends with "$ amount". Sumar rebuilds the total from those trailing
' amounts after every add or removal, so every change must call it. Printing builds an HTML table
' and the total, passes them to VelbeFen, then clears this form and hides it.
Imports System.IO
Imports System.Text
Public Class Vale
    ''' <summary>
    ''' Raw lines of ListaPrecios.txt, kept for the life of the form instance.
    ''' </summary>
    Dim PriceList As New ArrayList()
    Private Sub Vale_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Compra.Items.Clear()
        Sumar()
        ' Tag "OK" marks the list as loaded, so showing the form again after Hide does not read
        ' the file again and add duplicate lines.
        If Me.Tag = "OK" Then Exit Sub
        Dim archivo As StreamReader
        archivo = New StreamReader("ListaPrecios.txt", System.Text.Encoding.UTF8)
        Dim itemText As String
        Do Until archivo.EndOfStream
            itemText = archivo.ReadLine()
            PriceList.Add(itemText)
        Loop
        archivo.Close()
        Me.Tag = "OK"
    End Sub

    Private Sub TBusk_PreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs) Handles TBusk.PreviewKeyDown
        If e.KeyCode <> Keys.Enter Then Exit Sub
        If TBusk.Text = "" Then Exit Sub
        Cinta.Items.Clear()
        Dim MatchAt As Integer
        For Each Item In PriceList
            ' The search ignores case. A line that starts with the text (MatchAt = 1) is added at
            ' once and ends the search. Lines that contain it further in go to Cinta for picking,
            ' including any found before the prefix match.
            MatchAt = InStr(Item.ToString.ToUpper, TBusk.Text.ToUpper)
            If MatchAt > 0 Then
                If MatchAt = 1 Then
                    Detalle.Text = Item
                    AddPriceLine()
                    Exit For
                Else
                    Cinta.Items.Add(Item)
                End If

            End If
        Next
        TBusk.Text = ""
    End Sub

    Private Sub AddPriceLine()
        Dim Description, Price As String
        Dim Words As String()
        ' The first word is skipped, middle words form the description and the last word is the
        ' price. For example, "12 ARROZ GRANO 1.250" with xPor 2 gives "ARROZ GRANO " and amount
        ' 1250 * 2 = 2500.
        Words = Detalle.Text.Trim.Split(" ")
        Description = ""
        For t As Integer = 1 To Words.Length - 2
            Description = Description + Words(t) + " "
        Next
        Price = Words(Words.Length - 1)
        ' Dots in the price group thousands. Sumar and ImprimeVale take the amount after the last "$", so
        ' the description may contain "$".
        Compra.Items.Add(Description & " " & xPor.Text & " x " & Price & " $ " & Val(Price.Replace(".", "")) * Val(xPor.Text))
        Sumar()
    End Sub

    Private Sub Sumar()
        Dim mTotal As Long
        For Each Item In Compra.Items
            ' Lines without "$" add nothing. Val returns Double, which is converted into the Long
            ' total.
            If InStr(Item.ToString, "$") <> 0 Then
                Dim Parts As String()
                Parts = Item.ToString.Split("$")
                mTotal = mTotal + Val(Parts(Parts.Length - 1).Trim)
            End If
        Next
        Total.Text = mTotal
        ' The quantity goes back to 1 after each line, so a quantity applies to one addition only.
        xPor.Text = "1"
    End Sub

    Private Sub Cinta_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Cinta.SelectedIndexChanged
        ' Selecting nothing, including after the list is cleared, does nothing.
        If Cinta.SelectedIndex = -1 Then Exit Sub
        Detalle.Text = Cinta.SelectedItem.ToString
        Cinta.Items.Clear()
        AddPriceLine()
    End Sub

    Private Sub ImprimeVale_Click(sender As Object, e As EventArgs) Handles ImprimeVale.Click
        Dim htm As String = ""
        Dim Parts As String()
        htm &= "<br><table width=100% border=1 cellpadding=0 cellspacing=0>"
        htm &= "<tr><td bgcolor=lightgray>Detalle<td bgcolor=lightgray>Precio"
        For Each Item In Compra.Items
            Parts = Item.ToString.Split("$")
            ' All parts except the last are joined again with "$", so a description that contains
            ' "$" is kept whole. The last part fills the price cell.
            htm &= "<tr><td>" & String.Join("$", Parts, 0, Parts.Length - 1) & "<td align=right>" & Parts(Parts.Length - 1)
        Next
        htm &= "</table><br>"
        htm &= "Total $ " & Format(Val(Total.Text), "#,#") & "<br><br>"
        My.Forms.VelbeFen.htmDetail.Text = htm
        ' The raw total is handed over here, before Total is cleared below.
        My.Forms.VelbeFen.bMonto.Tag = Total.Text
        Compra.Items.Clear()
        Total.Text = ""
        Me.Hide()
    End Sub

    Private Sub Lista_Click(sender As Object, e As EventArgs) Handles Lista.Click
        Dim Answer As Integer = MsgBox("Salir para confeccionar la Lista de Precios?", vbInformation + vbYesNo + vbDefaultButton2)
        If Answer = vbYes Then
            ' Notepad is started and then the program ends, so the edited list is read at the next
            ' start.
            Shell("Notepad ListaPrecios.txt", vbNormalFocus)
            End
        End If
    End Sub

    Private Sub Textor_Click(sender As Object, e As EventArgs) Handles Textor.Click
        Dim iTexto, iPrecio As String
        iTexto = InputBox("Texto a aplicar...",, "Generico")
        If iTexto = "" Then Exit Sub
        iPrecio = InputBox("Valor a aplicar...")
        ' Dots group thousands. Val gives 0 for an empty or non-numeric price.
        Compra.Items.Add(iTexto & " $ " & Val(iPrecio.Replace(".", "")))
        Sumar()
    End Sub

    Private Sub Quita_Click(sender As Object, e As EventArgs) Handles Quita.Click
        Dim Selected As Integer = Compra.SelectedIndex
        If Compra.SelectedIndex = -1 Then Exit Sub
        Compra.Items.RemoveAt(Compra.SelectedIndex)
        Sumar()
        ' If the removed line was the last one, the old index is out of range. That error is
        ' ignored and the selection is left unset.
        On Error Resume Next
        Compra.SelectedIndex = Selected
    End Sub

    Private Sub xPor_Click(sender As Object, e As EventArgs) Handles xPor.Click
        xPor.SelectAll()
    End Sub

    Private Sub TBusk_Click(sender As Object, e As EventArgs) Handles TBusk.Click
        TBusk.SelectAll()
    End Sub

    Private Sub TBusk_GotFocus(sender As Object, e As EventArgs) Handles TBusk.GotFocus
        TBusk.SelectAll()
    End Sub

    Private Sub xPor_GotFocus(sender As Object, e As EventArgs) Handles xPor.GotFocus
        xPor.SelectAll()
    End Sub

    Private Sub TBusk_TextChanged(sender As Object, e As EventArgs) Handles TBusk.TextChanged

    End Sub

    Private Sub TBusk_ParentChanged(sender As Object, e As EventArgs) Handles TBusk.ParentChanged

    End Sub

    Private Sub ImpValeFake_Click(sender As Object, e As EventArgs) Handles ImpValeFake.Click
        My.Forms.VelbeFen.ImpVale.Text = "S"
        ' Sets the ImpVale flag and the total without commas, then reuses the normal print path.
        My.Forms.VelbeFen.ImpVale.Tag = Total.Text.Replace(",", "")
        ImprimeVale_Click(Nothing, Nothing)
    End Sub
End Class
