Partial Public Class Form1
    Private nomeArquivoDestino As String = "c:\dados\ArquivoTextoDestino.txt"
    Private nomeArquivoDestinoPadrao As String = "c:\dados\ArquivoTextoDestino.txt"
    Private nomearquivoOrigem As String = "c:\dados\ArquivoTexto.txt"
    Private nomearquivoOrigemPadrao As String = "c:\dados\ArquivoTexto.txt"
    Private linha As String = ""
    Private linhaFormatada As String = ""
    Private arquivoTemp As New System.Text.StringBuilder()

    Private Function formataLinha(ByVal linha As String) As String
        Dim linhadados() As String
        Dim dadosconta As String
        Dim dadosidnd As String
        Dim dadosquantidade As String
        Dim tamanho As Integer

        Try
            'efetua o split da linha para pegar os elementos separados pela virgula'
            linhadados = linha.Split(","c)

            'pega o tamanho da linha'
            tamanho = linhadados(0).Length

            'monta a string com o conteudo da conta sem os dados relativos ao identicador nome negocio'
            dadosconta = linhadados(0).Substring(0, tamanho - 6)

            'formata o tamanho para 21, complementando com brancos a direita '
            dadosconta = dadosconta.PadRight(21)

            'monta a string com o conteudo do identificador nome negocio'
            dadosidnd = linhadados(0).Substring(tamanho - 6, 6)

            'formata o tamanho para 15, complementando com brancos a direita '
            dadosidnd = dadosidnd.PadRight(15)

            'pega a string com os dados relativos a quantidade de digitação'
            dadosquantidade = linhadados(1)

            'monta a string com o resultado formatado'
            formataLinha = dadosconta & dadosidnd & dadosquantidade

        Catch ex As Exception

            Throw ex

        End Try

    End Function
    Private Sub btnExibeTexto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExibeTexto.Click

        'limpa as listboxes'
        lstDados.Items.Clear()
        lstFormatado.Items.Clear()

        'chama a rotina para gerar o texto com a formatação '
        gerarArquivoTextFormatado()

    End Sub
    Private Sub gerarArquivoTextFormatado()

        'limpa as listboxes'
        lstDados.Items.Clear()
        lstFormatado.Items.Clear()

        Try

            ' The path is read from the text box on each run, so a typed path is used even without
            ' the dialog.
            nomearquivoOrigem = txtArquivoOrigem.Text
            nomeArquivoDestino = txtArquivoDestino.Text

            If System.IO.File.Exists(nomearquivoOrigem) Then

                'caso já exista o arquivo de destino, é exibido uma mensagem avisando o usuário para que apague o arquivo'
                If System.IO.File.Exists(nomeArquivoDestino) Then

                    ' This only warns; the run goes on and appends after the existing content.
                    MessageBox.Show("Atenção !!! Já existe arquivo de destino formatado, se você não apagar o arquivo o arquivo gerado terá o conteúdo em duplicidade.", "Gerar arquivo Formatado", MessageBoxButtons.OK, MessageBoxIcon.Information)

                End If

                'efetua a leitura do arquivo original'
                Using sr As New IO.StreamReader(nomearquivoOrigem)

                    Dim linhaLida As String
                    linhaLida = sr.ReadLine()
                    Do While Not (linhaLida Is Nothing)

                        lstDados.Items.Add(linhaLida)
                        ' The raw line is listed before formatting, so on an exception the failing
                        ' line is still shown. Earlier lines have already been appended to the
                        ' file, and reading stops in the outer catch.
                        lstFormatado.Items.Add(formataLinha(linhaLida))
                        geraArquivoFormatado(formataLinha(linhaLida))

                        ' Leio próxima linha
                        linhaLida = sr.ReadLine()

                    Loop

                End Using

            Else

                MsgBox("Arquivo " & nomearquivoOrigem & " não localizado ")

            End If

        Catch ex As Exception

            MsgBox("Ocorreu um erro durante a geração do arquivo : " & ex.Message)

        End Try

    End Sub


    Private Sub geraArquivoFormatado(ByVal linha As String)

        Try

            ' Opened in append mode for every line. A write error shows its own message and the
            ' loop carries on.
            Using escreve As New System.IO.StreamWriter(nomeArquivoDestino, True)
                escreve.NewLine = vbCrLf

                escreve.WriteLine(linha)

            End Using

        Catch ex As Exception

            MsgBox(ex.Message)

        End Try

    End Sub


    Private Sub btnExibeUltimoArquivoGerado_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExibeUltimoArquivoGerado.Click

        ' limpa a lb de resultado'
        lstDados.Items.Clear()
        lstFormatado.Items.Clear()

        Dim itens() As String

        Dim reader As System.IO.TextReader

        Try

            nomeArquivoDestino = txtArquivoDestino.Text
            ' caso exista o arquivo de distribuição'
            If (System.IO.File.Exists(nomeArquivoDestino)) Then

                reader = System.IO.File.OpenText(nomeArquivoDestino)

                ' Every written line ends in a line break, so the split leaves an empty last item
                ' in the list.
                itens = Split(reader.ReadToEnd, vbCrLf)

                reader.Close()

                For nlinha As Integer = 0 To itens.Length - 1

                    lstFormatado.Items.Add(itens(nlinha))

                Next

            Else

                MsgBox("arquivo não existe")

            End If

        Catch ex As Exception

            MsgBox("Ocorreu um erro durante a exibição do arquivo : " & ex.Message)

        End Try

    End Sub

    Private Sub btnApagarArquivoGerado_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApagarArquivoGerado.Click

        Try

            nomeArquivoDestino = txtArquivoDestino.Text
            'caso exista o arquivo de distribuição '
            If System.IO.File.Exists(nomeArquivoDestino) Then

                lstFormatado.Items.Clear()
                IO.File.Delete(nomeArquivoDestino)
                MsgBox("arquivo excluido")

            End If

        Catch ex As Exception

            MsgBox("Ocorreu um erro durante a exclusão do arquivo : " & ex.Message)

        End Try

    End Sub

    Private Sub btnOrigem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOrigem.Click

        With ofdOrigem

            .Multiselect = True
            .Title = "Selecionar Arquivos"
            .InitialDirectory = "C:\dados"
            .Filter = "Texto (*.txt)|*.txt|Texto (*.txt)|*.txt*"
            .CheckFileExists = True
            .CheckPathExists = True
            ' The filter index counts from 1.
            .FilterIndex = 2
            .RestoreDirectory = True
            .ReadOnlyChecked = True
            .ShowReadOnly = True

            If .ShowDialog() = Windows.Forms.DialogResult.OK Then

                ' With Multiselect on, only the first selected file is used.
                nomearquivoOrigem = ofdOrigem.FileName
                txtArquivoOrigem.Text = nomearquivoOrigem

            Else

                'se o usuário cancelou, restaura o nome do arquivo do sistema'
                nomearquivoOrigem = nomearquivoOrigemPadrao
                ' Cancelling also replaces any path typed in the text box.
                txtArquivoOrigem.Text = nomearquivoOrigem

            End If

        End With

    End Sub

    Private Sub btnSair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSair.Click

        If MsgBox("Deseja encerrar o programa ? ", MsgBoxStyle.YesNo, MessageBoxIcon.Question) = MsgBoxResult.Yes Then

            Me.Close()

        End If

    End Sub

End Class
