<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.txtArquivoOrigem = New System.Windows.Forms.TextBox()
        Me.btnOrigem = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtArquivoDestino = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lstDados = New System.Windows.Forms.ListBox()
        Me.btnExibeTexto = New System.Windows.Forms.Button()
        Me.lstFormatado = New System.Windows.Forms.ListBox()
        Me.btnExibeUltimoArquivoGerado = New System.Windows.Forms.Button()
        Me.btnApagarArquivoGerado = New System.Windows.Forms.Button()
        Me.ofdOrigem = New System.Windows.Forms.OpenFileDialog()
        Me.btnSair = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'txtArquivoOrigem
        '
        Me.txtArquivoOrigem.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtArquivoOrigem.Location = New System.Drawing.Point(26, 42)
        Me.txtArquivoOrigem.Name = "txtArquivoOrigem"
        Me.txtArquivoOrigem.Size = New System.Drawing.Size(487, 21)
        Me.txtArquivoOrigem.TabIndex = 0
        Me.txtArquivoOrigem.Text = "c:\dados\ArquivoTexto.txt"
        '
        'btnOrigem
        '
        Me.btnOrigem.Location = New System.Drawing.Point(516, 40)
        Me.btnOrigem.Name = "btnOrigem"
        Me.btnOrigem.Size = New System.Drawing.Size(32, 23)
        Me.btnOrigem.TabIndex = 1
        Me.btnOrigem.Text = "..."
        Me.btnOrigem.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(26, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(287, 15)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Informe o local e nome do arquivo texto para leitura"
        '
        'txtArquivoDestino
        '
        Me.txtArquivoDestino.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtArquivoDestino.Location = New System.Drawing.Point(26, 99)
        Me.txtArquivoDestino.Name = "txtArquivoDestino"
        Me.txtArquivoDestino.Size = New System.Drawing.Size(487, 21)
        Me.txtArquivoDestino.TabIndex = 0
        Me.txtArquivoDestino.Text = "c:\dados\ArquivoTextoDestino.txt"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(23, 80)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(297, 15)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Informe o local e nome do arquivo  texto a ser gerado"
        '
        'lstDados
        '
        Me.lstDados.FormattingEnabled = True
        Me.lstDados.Location = New System.Drawing.Point(17, 212)
        Me.lstDados.Name = "lstDados"
        Me.lstDados.Size = New System.Drawing.Size(177, 329)
        Me.lstDados.TabIndex = 4
        '
        'btnExibeTexto
        '
        Me.btnExibeTexto.Location = New System.Drawing.Point(17, 140)
        Me.btnExibeTexto.Name = "btnExibeTexto"
        Me.btnExibeTexto.Size = New System.Drawing.Size(177, 49)
        Me.btnExibeTexto.TabIndex = 5
        Me.btnExibeTexto.Text = "Gerar Arquivo Texto Formatado"
        Me.btnExibeTexto.UseVisualStyleBackColor = True
        '
        'lstFormatado
        '
        Me.lstFormatado.FormattingEnabled = True
        Me.lstFormatado.Location = New System.Drawing.Point(210, 212)
        Me.lstFormatado.Name = "lstFormatado"
        Me.lstFormatado.Size = New System.Drawing.Size(352, 329)
        Me.lstFormatado.TabIndex = 6
        '
        'btnExibeUltimoArquivoGerado
        '
        Me.btnExibeUltimoArquivoGerado.Location = New System.Drawing.Point(210, 140)
        Me.btnExibeUltimoArquivoGerado.Name = "btnExibeUltimoArquivoGerado"
        Me.btnExibeUltimoArquivoGerado.Size = New System.Drawing.Size(151, 49)
        Me.btnExibeUltimoArquivoGerado.TabIndex = 7
        Me.btnExibeUltimoArquivoGerado.Text = "Exibe Ultimo arquivo gerado"
        Me.btnExibeUltimoArquivoGerado.UseVisualStyleBackColor = True
        '
        'btnApagarArquivoGerado
        '
        Me.btnApagarArquivoGerado.Location = New System.Drawing.Point(367, 140)
        Me.btnApagarArquivoGerado.Name = "btnApagarArquivoGerado"
        Me.btnApagarArquivoGerado.Size = New System.Drawing.Size(138, 49)
        Me.btnApagarArquivoGerado.TabIndex = 8
        Me.btnApagarArquivoGerado.Text = "Apagar arquivo gerado"
        Me.btnApagarArquivoGerado.UseVisualStyleBackColor = True
        '
        'btnSair
        '
        Me.btnSair.Location = New System.Drawing.Point(507, 140)
        Me.btnSair.Name = "btnSair"
        Me.btnSair.Size = New System.Drawing.Size(55, 49)
        Me.btnSair.TabIndex = 9
        Me.btnSair.Text = "Sair"
        Me.btnSair.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(17, 196)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(81, 13)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "Arquivo Original"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(210, 195)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(96, 13)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "Arquivo Formatado"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.ClientSize = New System.Drawing.Size(579, 554)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.btnSair)
        Me.Controls.Add(Me.btnApagarArquivoGerado)
        Me.Controls.Add(Me.btnExibeUltimoArquivoGerado)
        Me.Controls.Add(Me.lstFormatado)
        Me.Controls.Add(Me.btnExibeTexto)
        Me.Controls.Add(Me.lstDados)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtArquivoDestino)
        Me.Controls.Add(Me.btnOrigem)
        Me.Controls.Add(Me.txtArquivoOrigem)
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sistema LEG"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtArquivoOrigem As System.Windows.Forms.TextBox
    Friend WithEvents btnOrigem As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtArquivoDestino As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lstDados As System.Windows.Forms.ListBox
    Friend WithEvents btnExibeTexto As System.Windows.Forms.Button
    Friend WithEvents lstFormatado As System.Windows.Forms.ListBox
    Friend WithEvents btnExibeUltimoArquivoGerado As System.Windows.Forms.Button
    Friend WithEvents btnApagarArquivoGerado As System.Windows.Forms.Button
    Friend WithEvents ofdOrigem As System.Windows.Forms.OpenFileDialog
    Friend WithEvents btnSair As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label

End Class
