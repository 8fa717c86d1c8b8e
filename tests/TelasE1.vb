' Testes das telas E1 com sinalização R2: 005_WAVlibE1 e a gêmea 004_WAVlibDiagE1. Cada teste
' passa pelo Form1 que o programa cria (a instância padrão) e joga a linha pelo substituto da placa.
Public Class TelasE1
    Implements IDisposable

    Private Const PLACAS_E1 As String = "17984:60:1;18944:30:1"
    Private tela As Form
    Private vlib As Axvoicerlib

    Private Function C(ByVal sNome As String) As Object
        Return Membro(tela, sNome)
    End Function

    Private Function Log() As String
        Return NaTela(Function() C("memStatus").Text)
    End Function

    ''' <summary>
    ''' Abre a tela do programa e espera o temporizador iniciar a biblioteca.
    ''' </summary>
    Private Sub Abre(ByVal sPrograma As String, Optional ByVal sPlacas As String = PLACAS_E1)
        Placas(sPlacas)
        tela = NaTela(Function()
                          Dim f As Form = WAVlibE1.My.MyProject.Forms.Form1
                          f.Show()
                          Return f
                      End Function)
        vlib = CType(C("vlib"), Axvoicerlib)
        Assert.True(Espera(Function() Not C("tmrInicializacao").Enabled))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If tela IsNot Nothing Then NaTela(Sub() tela.Close())
    End Sub

    <Theory>
    <InlineData("005")>
    Public Sub Inicio_IniciaBibliotecaEMostraPlacasETabs(ByVal sPrograma As String)
        Abre(sPrograma)

        NaTela(Sub()
                   Assert.True(vlib.DriverEnabled)
                   Assert.Equal({"(1)VB6060PCI", "(2)VB3030PCI"}, Itens(C("cbPlaca")))
                   Assert.Equal(3, C("tbPrincipal").TabPages.Count)
                   Assert.Same(C("tbMonitoracao"), C("tbPrincipal").SelectedTab)
                   Assert.Equal("", vlib.Ajuste("CreateE1Thread", 90))
                   Assert.Equal("1", vlib.Ajuste("SetCardSyncMode", 2))
                   Assert.Equal("2", vlib.Ajuste("SetAlarmMode", 1))
                   Assert.Equal("7, 4", vlib.Ajuste("ConfigE1Thread7", 1))
                   Assert.Equal("1155550100", vlib.Ajuste("SetPortID", 90))
                   Assert.Equal("Placa 1 - tipo 17984 - 60 portas", C("memCardInfo").Text)
                   Assert.Equal({"1", "2"}, Itens(C("cbSpan")))
               End Sub)
    End Sub
End Class
