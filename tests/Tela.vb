' Ajudante dos testes: as telas rodam numa thread de interface só delas, com o laço de mensagens
' ligado, como no programa; os testes mandam o trabalho para essa thread e esperam pelos eventos
' que o substituto da placa põe na fila do controle. A instância padrão de um Form1 é por thread,
' por isso ela só é lida e trocada aqui dentro.
Public Module Tela
    Private ReadOnly pronto As New ManualResetEventSlim()
    Private mensageiro As Form

    Public Sub Inicia()
        SyncLock pronto
            If mensageiro IsNot Nothing Then Return
            ' O substituto da placa escreve cada chamada na saída padrão; nos testes, ela se cala.
            Console.SetOut(IO.TextWriter.Null)
            AcertaPastaBase()
            Dim laco As New Thread(Sub()
                                       mensageiro = New Form()
                                       mensageiro.CreateControl()
                                       Dim h As IntPtr = mensageiro.Handle
                                       pronto.Set()
                                       Application.Run()
                                   End Sub)
            laco.IsBackground = True
            laco.SetApartmentState(ApartmentState.STA)
            laco.Start()
            pronto.Wait()
        End SyncLock
    End Sub

    ''' <summary>
    ''' No Mono, a pasta base do domínio que o xunit cria para os testes vem sem a barra final, e os
    ''' programas juntam nomes de arquivo direto a ela (teste.wav, LeiaMe.txt, Project1.exe); aqui
    ''' ela ganha a barra, como no programa.
    ''' </summary>
    Private Sub AcertaPastaBase()
        Dim sBase As String = AppDomain.CurrentDomain.BaseDirectory
        If sBase.EndsWith(IO.Path.DirectorySeparatorChar) Then Return
        Dim setup As AppDomainSetup = CType(GetType(AppDomain).GetProperty("SetupInformationNoCopy", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(AppDomain.CurrentDomain), AppDomainSetup)
        setup.ApplicationBase = sBase & IO.Path.DirectorySeparatorChar
    End Sub

    Public Function NaTela(Of T)(ByVal trabalho As Func(Of T)) As T
        Inicia()
        Return CType(mensageiro.Invoke(trabalho), T)
    End Function

    Public Sub NaTela(ByVal trabalho As Action)
        Inicia()
        mensageiro.Invoke(trabalho)
    End Sub

    ''' <summary>
    ''' Clica sem esperar o fim do clique: para os botões que abrem uma caixa de mensagem modal.
    ''' </summary>
    Public Sub ClicaSemEsperar(ByVal botao As Button)
        Inicia()
        mensageiro.BeginInvoke(New Action(AddressOf botao.PerformClick))
    End Sub

    ''' <summary>
    ''' Clica num controle que não tem PerformClick (caixa de marcar, caixa numérica, caixa de texto):
    ''' chama o OnClick dele, como o clique do usuário. Roda dentro de NaTela.
    ''' </summary>
    Public Sub Clica(ByVal controle As Control)
        Aciona(controle, "OnClick", EventArgs.Empty)
    End Sub

    Public Function Espera(ByVal condicao As Func(Of Boolean), Optional ByVal nMs As Integer = 5000) As Boolean
        Dim relogio As Stopwatch = Stopwatch.StartNew()
        Do
            If NaTela(condicao) Then Return True
            Thread.Sleep(20)
        Loop While relogio.ElapsedMilliseconds < nMs
        Return False
    End Function

    ''' <summary>
    ''' Espera a janela modal (caixa de mensagem ou diálogo), responde e devolve o texto dela: a
    ''' mensagem de uma caixa do Mono, o título de outra janela; Nothing se nenhuma abriu.
    ''' </summary>
    Public Function RespondeCaixa(Optional ByVal resposta As DialogResult = DialogResult.OK, Optional ByVal nMs As Integer = 5000) As String
        Dim sTexto As String = Nothing
        Espera(Function()
                   For Each caixa As Form In Application.OpenForms
                       If caixa.Modal Then
                           Dim mensagem As FieldInfo = caixa.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                           sTexto = If(mensagem Is Nothing, caixa.Text, CStr(mensagem.GetValue(caixa)))
                           ' O diálogo de arquivo do Mono só aceita pelo seu botão de abrir.
                           If resposta = DialogResult.OK AndAlso caixa.AcceptButton IsNot Nothing Then
                               caixa.AcceptButton.PerformClick()
                           Else
                               caixa.DialogResult = resposta
                           End If
                           Return True
                       End If
                   Next
                   Return False
               End Function, nMs)
        Return sTexto
    End Function

    ''' <summary>
    ''' Escolhe um arquivo no diálogo que o botão abre: o diálogo já vem com ele e é respondido com
    ''' OK. Devolve o caminho do arquivo, numa pasta só dele.
    ''' </summary>
    Public Function EscolheArquivo(ByVal botao As Button, ByVal dialogo As OpenFileDialog) As String
        Dim sArquivo As String = IO.Path.Combine(IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), "escolha")).FullName, "escolhido.wav")
        IO.File.WriteAllBytes(sArquivo, New Byte(99) {})
        NaTela(Sub() dialogo.FileName = sArquivo)
        ClicaSemEsperar(botao)
        ' O diálogo do Mono monta a lista de arquivos numa thread própria; fechá-lo antes disso derruba
        ' o processo.
        Thread.Sleep(1000)
        RespondeCaixa(DialogResult.OK)
        Return sArquivo
    End Function

    ''' <summary>
    ''' Chama um tratador protegido de um controle (OnKeyPress, OnMouseMove...), como o Windows
    ''' faria com a tecla ou o mouse.
    ''' </summary>
    Public Sub Aciona(ByVal controle As Control, ByVal sMetodo As String, ByVal e As EventArgs)
        GetType(Control).GetMethod(sMetodo, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(controle, {e})
    End Sub

    ''' <summary>
    ''' Define as placas do substituto para a próxima tela aberta.
    ''' </summary>
    Public Sub Placas(ByVal sLayout As String)
        Environment.SetEnvironmentVariable("VLIB_PLACAS", sLayout)
    End Sub

    Public Function Itens(ByVal combo As ComboBox) As String()
        Return combo.Items.Cast(Of String)().ToArray()
    End Function

    ''' <summary>
    ''' Lê um membro de um objeto pelo nome, seja qual for o acesso: os controles Friend WithEvents
    ''' dos Form1, os campos Public. O resultado é Object, e o que vem depois dele é resolvido em
    ''' tempo de execução (Option Strict Off).
    ''' </summary>
    Public Function Membro(ByVal alvo As Object, ByVal sNome As String) As Object
        Const acesso As BindingFlags = BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Instance
        Dim propriedade As PropertyInfo = alvo.GetType().GetProperty(sNome, acesso)
        If propriedade IsNot Nothing Then Return propriedade.GetValue(alvo)
        Return alvo.GetType().GetField(sNome, acesso).GetValue(alvo)
    End Function
End Module
