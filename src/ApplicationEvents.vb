Namespace My
    Partial Friend Class MyApplication

        Private Sub MyApplication_Startup(sender As Object, e As ApplicationServices.StartupEventArgs) Handles Me.Startup
            AddHandler System.Windows.Forms.Application.Idle, AddressOf EnableUsableForms
        End Sub

        ''' <summary>
        ''' Windows ends a dialog that hides itself, as Vale and Service do, and enables its owner again. Mono's
        ''' ShowDialog disables every open form, the dialog too when it was shown before, and enables them again
        ''' only when the dialog closes. So, as on Windows, the dialog shown last is usable, and with no dialog
        ''' shown every window is.
        ''' </summary>
        Friend Shared Sub EnableUsableForms(sender As Object, e As EventArgs)
            Dim forms = System.Windows.Forms.Application.OpenForms.Cast(Of Form)().ToList()
            Dim dialog = forms.LastOrDefault(Function(f) f.Modal AndAlso f.Visible)
            For Each f In forms
                If dialog Is Nothing OrElse f Is dialog Then f.Enabled = True
            Next
        End Sub
    End Class
End Namespace
