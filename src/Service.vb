Imports System.IO

Public Class Service

    Private Sub ImprimeVale_Click(sender As Object, e As EventArgs) Handles ImprimeVale.Click
        ' Dots group thousands and are dropped. Val keeps the leading number: "1.500abc" gives 1500, no
        ' number gives 0.
        Total.Text = Val(Total.Text.Replace(".", ""))
        xTexto.Text.Replace(vbLf, "")
        VelbeFen.htmDetail.Text = "<br><table width=100% border=1 cellpadding=0 cellspacing=0><tr><td bgcolor=lightgray>Detalle<tr><td>" & xTexto.Text.Replace(vbCrLf, "<br>") & "</table><br><br>"
        VelbeFen.bMonto.Tag = Total.Text
        xTexto.Text = ""
        Total.Text = 0
        ' Hiding keeps the instance; Load runs again on the next ShowDialog and brings the template back.
        Me.Hide()
    End Sub

    Private Sub Service_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim SR As StreamReader
        SR = New StreamReader("PlantillaServicios.txt", System.Text.Encoding.UTF8)
        xTexto.Text = SR.ReadToEnd
        SR.Close()
    End Sub
End Class
