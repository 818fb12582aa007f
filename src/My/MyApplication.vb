Namespace My

    Partial Friend Class MyApplication

        ''' <summary>
        ''' Runs at startup and makes the default Form1 instance the application's main window.
        ''' </summary>
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.Gerar_Arquivo_Texto.Form1
        End Sub

    End Class

End Namespace
