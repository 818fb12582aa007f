Imports System.Collections.Generic
Imports System.IO
Imports System.Linq
Imports System.Reflection
Imports System.Windows.Forms
Imports Xunit

' Drives Form1 as the program builds it: types into its text boxes, clicks its buttons and
' answers each modal box it opens from a Windows Forms timer, noting what the box said.
Public Class Form1Tests
    Implements IDisposable

    ''' <summary>
    ''' Each test instance gets its own random temporary folder, so source and destination files
    ''' never carry over between tests, and Dispose deletes the folder with everything in it.
    ''' </summary>
    Private ReadOnly pasta As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    Private ReadOnly origem As String = Path.Combine(pasta, "origem.txt")
    Private ReadOnly destino As String = Path.Combine(pasta, "destino.txt")
    ''' <summary>
    ''' A new form is built for every test, and its source and destination boxes are pointed at the
    ''' temporary files before any button is clicked.
    ''' </summary>
    Private ReadOnly tela As New Form1()
    Private ReadOnly mensagens As New List(Of String)
    ''' <summary>
    ''' With OK, the timer presses the box's accept button. With any other value, it sets that
    ''' result on the modal form, which closes it.
    ''' </summary>
    Private resposta As DialogResult = DialogResult.OK
    ''' <summary>
    ''' A Windows Forms timer ticks on the UI thread, so it keeps firing inside the message loop a
    ''' modal box runs during PerformClick.
    ''' </summary>
    Private WithEvents relogio As New Timer With {.Interval = 50}

    Public Sub New()
        Directory.CreateDirectory(pasta)
        tela.Show()
        tela.txtArquivoOrigem.Text = origem
        tela.txtArquivoDestino.Text = destino
        relogio.Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        relogio.Dispose()
        tela.Dispose()
        Directory.Delete(pasta, True)
    End Sub

    Private Sub relogio_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles relogio.Tick
        ' The open forms are copied to an array first, because closing a box changes OpenForms
        ' while it is being walked.
        For Each aberto As Form In Application.OpenForms.Cast(Of Form)().ToArray()
            If aberto.Modal Then
                ' If the box's type keeps a non-public field with this name, its value is
                ' recorded. Otherwise the window caption is recorded.
                Dim texto As FieldInfo = aberto.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                mensagens.Add(If(texto Is Nothing, aberto.Text, CStr(texto.GetValue(aberto))))
                If resposta = DialogResult.OK AndAlso aberto.AcceptButton IsNot Nothing Then
                    aberto.AcceptButton.PerformClick()
                Else
                    aberto.DialogResult = resposta
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Every item must be a String, or the cast throws.
    ''' </summary>
    Private Shared Function Itens(ByVal lista As ListBox) As String()
        Return lista.Items.Cast(Of String)().ToArray()
    End Function

    ''' <summary>
    ''' The two expected lines show the layout. The first field fills 21 columns ("12345" plus 16
    ''' spaces), the second fills 15 ("ABC123" plus 9), and the value after the comma follows
    ''' unpadded.
    ''' </summary>
    Private Const Fonte As String = "12345ABC123,10" & vbCrLf & "999XYZ789,5" & vbCrLf
    Private Const Formatada1 As String = "12345                ABC123         10"
    Private Const Formatada2 As String = "999                  XYZ789         5"

    <Fact>
    Public Sub StartOpensSistemaLegFromMyApplication()
        Dim titulos As New List(Of String)
        ' Started before the entry point, because Invoke blocks in the application's message loop.
        ' The timer closes every window except the test's own form and keeps its caption; closing
        ' the main window ends the loop and lets Invoke return.
        Dim fecha As New Timer With {.Interval = 200}
        AddHandler fecha.Tick, Sub()
                                   fecha.Stop()
                                   For Each aberto As Form In Application.OpenForms.Cast(Of Form)().ToArray()
                                       If aberto IsNot tela Then titulos.Add(aberto.Text) : aberto.Close()
                                   Next
                               End Sub
        fecha.Start()
        GetType(Form1).Assembly.EntryPoint.Invoke(Nothing, New Object() {New String() {}})
        Assert.Equal({"Sistema LEG"}, titulos)
    End Sub

    <Fact>
    Public Sub OrigemDialogOkTakesTheChosenFileAndCancelRestoresTheDefault()
        ' The dialog starts at an existing file, so accepting it returns that exact path.
        tela.ofdOrigem.FileName = Path.Combine(pasta, "escolhido.txt")
        File.WriteAllText(tela.ofdOrigem.FileName, "")
        tela.btnOrigem.PerformClick()
        Assert.Equal(Path.Combine(pasta, "escolhido.txt"), tela.txtArquivoOrigem.Text)

        ' Cancel makes the form put its default source path back.
        resposta = DialogResult.Cancel
        tela.btnOrigem.PerformClick()
        Assert.Equal("c:\dados\ArquivoTexto.txt", tela.txtArquivoOrigem.Text)
    End Sub

    <Fact>
    Public Sub GerarListsFormatsAndAppendsToTheTypedDestination()
        File.WriteAllText(origem, Fonte)
        tela.btnExibeTexto.PerformClick()
        Assert.Equal({"12345ABC123,10", "999XYZ789,5"}, Itens(tela.lstDados))
        Assert.Equal({Formatada1, Formatada2}, Itens(tela.lstFormatado))
        Assert.Equal(Formatada1 & vbCrLf & Formatada2 & vbCrLf, File.ReadAllText(destino))
        Assert.Empty(mensagens)

        ' A second run against an existing destination gives exactly one warning and appends the
        ' same two lines again, for four in all.
        tela.btnExibeTexto.PerformClick()
        Assert.StartsWith("Atenção !!! Já existe arquivo de destino formatado", Assert.Single(mensagens))
        Assert.Equal({Formatada1, Formatada2, Formatada1, Formatada2}, File.ReadAllLines(destino))
    End Sub

    <Fact>
    Public Sub GerarReportsAMissingSourceAndStopsAtALineItCannotFormat()
        ' With no source file, the only message names the missing path and no destination is
        ' created.
        tela.btnExibeTexto.PerformClick()
        Assert.Equal({"Arquivo " & origem & " não localizado "}, mensagens)
        Assert.False(File.Exists(destino))

        ' One line lacks the comma and the other has a layout the form cannot format. Processing
        ' stops at that line, so the list ends with it and only the first record reaches the file.
        For Each ruim As String In {"12345ABC123 10", "ABC12,3"}
            mensagens.Clear()
            ' The destination exists here, so the existing-file warning may come first; the error
            ' is therefore checked as the last message.
            File.WriteAllText(destino, "")
            File.WriteAllText(origem, "12345ABC123,10" & vbCrLf & ruim & vbCrLf & "999XYZ789,5" & vbCrLf)
            tela.btnExibeTexto.PerformClick()
            Assert.StartsWith("Ocorreu um erro durante a geração do arquivo : ", mensagens.Last())
            Assert.Equal({"12345ABC123,10", ruim}, Itens(tela.lstDados))
            Assert.Equal({Formatada1}, File.ReadAllLines(destino))
        Next
    End Sub

    <Fact>
    Public Sub ExibeListsEachLineOfTheTypedDestinationOrSaysItIsMissing()
        tela.btnExibeUltimoArquivoGerado.PerformClick()
        Assert.Equal({"arquivo não existe"}, mensagens)

        File.WriteAllText(origem, Fonte)
        tela.btnExibeTexto.PerformClick()
        tela.btnExibeUltimoArquivoGerado.PerformClick()
        Assert.Empty(Itens(tela.lstDados))
        ' Reading the file back lists the empty entry after the final CRLF, and the source list is
        ' cleared.
        Assert.Equal({Formatada1, Formatada2, ""}, Itens(tela.lstFormatado))
    End Sub

    <Fact>
    Public Sub ApagarDeletesTheTypedDestinationAndClearsTheList()
        File.WriteAllText(destino, Formatada1 & vbCrLf)
        tela.lstFormatado.Items.Add(Formatada1)
        tela.btnApagarArquivoGerado.PerformClick()
        Assert.False(File.Exists(destino))
        Assert.Empty(Itens(tela.lstFormatado))
        Assert.Equal({"arquivo excluido"}, mensagens)
    End Sub

    <Fact>
    Public Sub SairClosesOnlyOnYes()
        ' Answering No leaves the form open. Answering Yes closes it, and closing a form shown
        ' with Show disposes it.
        resposta = DialogResult.No
        tela.btnSair.PerformClick()
        Assert.Equal({"Deseja encerrar o programa ? "}, mensagens)
        Assert.True(tela.Visible)

        resposta = DialogResult.Yes
        tela.btnSair.PerformClick()
        Assert.True(tela.IsDisposed)
    End Sub

End Class
