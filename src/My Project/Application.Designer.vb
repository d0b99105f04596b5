Namespace My
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.Quotes.frmQuote
        End Sub
    End Class
End Namespace
