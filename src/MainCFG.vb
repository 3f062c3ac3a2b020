' Loads a letterhead text, a user with its clave, and three on/off flags from files in the working
' folder into the form, and OK writes them back in the same layout before closing. In pass.dat the
' first line holds the user and the second holds the clave, which Clave turns back into readable
' text on load. A separate link copies a chosen image to Logo.png in the startup folder.
Imports System.IO
Public Class MainCFG

    Private Sub MainCFG_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim SR As StreamReader
        SR = New StreamReader("membrete.txt", System.Text.Encoding.UTF8)
        Me.cfgMembrete.Text = SR.ReadToEnd
        SR.Close()
        SR = New StreamReader("pass.dat", System.Text.Encoding.UTF8)
        Me.cfgUser.Text = SR.ReadLine
        ' The second line goes through Clave, so both a protected line and a plain one show as
        ' readable text.
        Me.cfgPass.Text = Clave(SR.ReadLine)
        SR.Close()
        Dim tmpControls As String
        SR = New StreamReader("cfgMainControls.txt", System.Text.Encoding.UTF8)
        tmpControls = SR.ReadToEnd
        SR.Close()
        ' InStr returns 0 only when the token is absent, so ";Vale=S;PDF=S;" checks Vale and PDF
        ' and leaves Service as it was.
        If InStr(tmpControls, "Vale=S;") > 0 Then Me.cfgVale.Checked = True
        If InStr(tmpControls, "PDF=S;") > 0 Then Me.cfgPDF.Checked = True
        If InStr(tmpControls, "SERVICE=S;") > 0 Then Me.cfgService.Checked = True
    End Sub

    Private Sub OK_Click(sender As Object, e As EventArgs) Handles OK.Click
        Dim SW As New StreamWriter("membrete.txt", False, System.Text.Encoding.UTF8)
        SW.Write(Me.cfgMembrete.Text.Trim)
        SW.Close()

        SW = New StreamWriter("pass.dat", False, System.Text.Encoding.UTF8)
        ' Dots and dashes are dropped and letters are uppercased, so "12.345.678-k" is saved as
        ' "12345678K".
        Me.cfgUser.Text = Me.cfgUser.Text.Replace(".", "")
        Me.cfgUser.Text = Me.cfgUser.Text.Replace("-", "")
        Me.cfgUser.Text = Me.cfgUser.Text.ToUpper()
        SW.WriteLine(Me.cfgUser.Text)
        ' Base64 keeps the protected bytes on one line, and only the same Windows user can
        ' unprotect them.
        SW.WriteLine(Convert.ToBase64String(ProtectedData.Protect(System.Text.Encoding.UTF8.GetBytes(Me.cfgPass.Text), Nothing, DataProtectionScope.CurrentUser)))
        SW.Close()

        Dim tmpControls As String
        ' With no boxes checked, the file holds just ";".
        tmpControls = ";"
        If Me.cfgVale.Checked Then tmpControls += "Vale=S;"
        If Me.cfgPDF.Checked Then tmpControls += "PDF=S;"
        If Me.cfgService.Checked Then tmpControls += "SERVICE=S;"
        SW = New StreamWriter("cfgMainControls.txt", False, System.Text.Encoding.UTF8)
        SW.WriteLine(tmpControls)
        SW.Close()
        Me.Close()
    End Sub

    ''' <summary>
    ''' The clave is saved protected for the Windows user. A line that does not unprotect, such as the "000" of a
    ''' first start or a clave saved before in plain text, is taken as it stands.
    ''' </summary>
    Friend Shared Function Clave(ByVal Line As String) As String
        Try
            Return System.Text.Encoding.UTF8.GetString(ProtectedData.Unprotect(Convert.FromBase64String(Line), Nothing, DataProtectionScope.CurrentUser))
        Catch ex As Exception
            Return Line
        End Try
    End Function

    Private Sub cfgLogo_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles cfgLogo.LinkClicked
        Dim op As New OpenFileDialog
        op.Filter = "JPG Files|*.jpg|PNG Files|*.png"
        op.ShowDialog()
        ' Cancelling the dialog leaves FileName empty.
        If op.FileName = "" Then
            MsgBox("No ha seleccionado Archivo")
            Return
        End If
        FileCopy(op.FileName, Application.StartupPath & "\Logo.png")
    End Sub
End Class
