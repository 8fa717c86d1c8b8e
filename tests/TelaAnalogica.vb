' Base dos testes das telas analógicas, 002 e 003: abre o Form1 do programa (a instância padrão),
' clica, joga a linha pelo substituto da placa e lê o log memStatus. As duas telas não fecham com o
' driver rodando; Dispose clica em Finaliza Driver antes de fechar.
Public MustInherit Class TelaAnalogica
    Inherits TelaDeTeste

    ''' <summary>
    ''' A instância padrão do Form1 do programa; roda na thread de tela.
    ''' </summary>
    Protected MustOverride Function Form1() As Form

    Protected MustOverride ReadOnly Property PlacasPadrao() As String

    ''' <summary>
    ''' Abre a tela e, se pedido, clica em Inicia Driver.
    ''' </summary>
    Protected Sub Abre(Optional ByVal sPlacas As String = Nothing, Optional ByVal bInicia As Boolean = True)
        AbreTela(If(sPlacas, PlacasPadrao), AddressOf Form1)
        If bInicia Then Clique("btnIniciaDriver")
    End Sub

    Protected Function Conta(ByVal sTexto As String) As Integer
        Return Log().Split({sTexto}, StringSplitOptions.None).Length - 1
    End Function

    Protected Sub Canal(ByVal nPorta As Integer)
        NaTela(Sub() C("txtCanal").Value = nPorta)
    End Sub

    Protected Sub Digitos(ByVal nPorta As Short, ByVal sDigitos As String)
        For Each cDigito As Char In sDigitos
            Linha(New _DvoicerlibEvents_OnDigitDetectedEvent(nPorta, AscW(cDigito)))
        Next
    End Sub

    ''' <summary>
    ''' Clica nos cinco botões de fala e confere o que cada um manda falar na porta 1.
    ''' </summary>
    Protected Sub FalaNosCincoModos()
        Clique("btnFalaDinheiro", "btnFalaData", "btnFalaCardinal", "btnFalaHora", "btnFalaNumero")
        Assert.Equal("1234,56, #, 0", Ajuste("PlayCurrency", 1))
        Assert.Equal("1234,56, d/m/y, #, 0", Ajuste("PlayDate", 1))
        Assert.Equal("1234,56, #, 500", Ajuste("PlayCardinal", 1))
        Assert.Equal("1234,56, #, 0", Ajuste("PlayTime", 1))
        Assert.Equal("1234,56, #, 500", Ajuste("PlayNumber", 1))
        Assert.True(Espera(Function() Conta("(OnPlayStop) -> Fim da Mensagem") = 5))
    End Sub

    ''' <summary>
    ''' Liga a detecção de pulso e muda as caixas de ajuste como as setas fazem; cada valor chega à placa.
    ''' </summary>
    Protected Sub AjustaPulsoLimiarGanho(ByVal sSensibilidade As String)
        NaTela(Sub()
                   C("rbONDetPulso").PerformClick()
                   Assert.Equal("5", vlib.Ajuste("EnablePulseDetection", 8))
                   C(sSensibilidade).Value = 7
                   Assert.Equal("7", vlib.Ajuste("EnablePulseDetection", 8))
                   C("txtLimiarSilencio").Value = -20
                   Assert.Equal("-20", vlib.Ajuste("SetSilenceThreshold", 8))
                   C("txtGanhoGravacao").Value = 6
                   Assert.Equal("6", vlib.Ajuste("SetRecordGain", 1))
               End Sub)
    End Sub

    ''' <summary>
    ''' Fechar com o driver rodando abre uma caixa e não fecha; depois de Finaliza Driver, fecha.
    ''' </summary>
    Protected Sub FechaSoComODriverParado()
        NaTela(Sub() tela.BeginInvoke(New Action(AddressOf tela.Close)))
        Assert.Equal("Finalize o Driver antes de fechar a aplicação!", RespondeCaixa())
        Assert.True(NaTela(Function() tela.Visible))

        Clique("btnFinalizaDriver")
        NaTela(Sub() tela.Close())
        Assert.True(tela.IsDisposed)
    End Sub

    Public Overrides Sub Dispose()
        If tela Is Nothing OrElse tela.IsDisposed Then Return
        NaTela(Sub()
                   If vlib.DriverEnabled Then C("btnFinalizaDriver").PerformClick()
                   tela.Close()
               End Sub)
    End Sub
End Class
