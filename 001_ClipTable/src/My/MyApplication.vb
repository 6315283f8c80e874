Namespace My
    ' With a custom Sub Main, My.Application has no DoEvents of its own; the form's callers use it.
    Partial Friend Class MyApplication
        Public Sub DoEvents()
            System.Windows.Forms.Application.DoEvents()
        End Sub
    End Class
End Namespace
