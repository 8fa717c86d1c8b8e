' Base dos testes de tela: abre o Form1 do programa (a instância padrão) na thread de tela, lê os
' membros dele pelo nome, clica, lê o log e joga a linha pelo substituto da placa.
Public MustInherit Class TelaDeTeste
    Implements IDisposable

    Protected tela As Form
    Protected vlib As Axvoicerlib

    ''' <summary>
    ''' O nome da caixa de log da tela.
    ''' </summary>
    Protected Overridable ReadOnly Property NomeDoLog() As String
        Get
            Return "memStatus"
        End Get
    End Property

    ''' <summary>
    ''' Define as placas e mostra a tela que instanciaPadrao devolve (roda na thread de tela).
    ''' </summary>
    Protected Sub AbreTela(ByVal sPlacas As String, ByVal instanciaPadrao As Func(Of Form))
        Placas(sPlacas)
        tela = NaTela(Function()
                          Dim f As Form = instanciaPadrao()
                          f.Show()
                          Return f
                      End Function)
        vlib = CType(C("vlib"), Axvoicerlib)
    End Sub

    Protected Function C(ByVal sNome As String) As Object
        Return Membro(tela, sNome)
    End Function

    Protected Function Log() As String
        Return NaTela(Function() CStr(C(NomeDoLog).Text))
    End Function

    ''' <summary>
    ''' Espera o texto aparecer no log.
    ''' </summary>
    Protected Function EsperaLog(ByVal sTexto As String) As Boolean
        Return Espera(Function() C(NomeDoLog).Text.Contains(sTexto))
    End Function

    Protected Sub Clique(ByVal ParamArray botoes() As String)
        NaTela(Sub()
                   For Each sBotao As String In botoes
                       C(sBotao).PerformClick()
                   Next
               End Sub)
    End Sub

    Protected Sub Linha(ByVal e As Object)
        NaTela(Sub() vlib.Simula(e))
    End Sub

    Protected Function Ajuste(ByVal sNome As String, ByVal nAlvo As Integer) As String
        Return NaTela(Function() vlib.Ajuste(sNome, nAlvo))
    End Function

    Public Overridable Sub Dispose() Implements IDisposable.Dispose
        If tela IsNot Nothing Then NaTela(Sub() If Not tela.IsDisposed Then tela.Close())
    End Sub
End Class
