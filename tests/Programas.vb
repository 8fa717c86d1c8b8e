' Cada programa começa como o README manda, pelo application framework (My.MyApplication abre o
' Form1): roda o executável com o Mono e lê na saída as chamadas que o substituto da placa recebe.
Public Class Programas

    ''' <summary>
    ''' O processo dos testes se liga ao X antes de rodar os programas: quando o último cliente sai, o
    ''' Xvfb se reinicia e recusa por um instante a ligação seguinte.
    ''' </summary>
    Public Sub New()
        Inicia()
    End Sub

    ''' <summary>
    ''' Roda o programa até a linha esperada aparecer na saída (ou 20 s), e o encerra se ainda roda.
    ''' Devolve a saída; bSaiu diz se o programa terminou sozinho.
    ''' </summary>
    Private Shared Function Roda(ByVal sExe As String, ByVal sPlacas As String, ByVal sLinha As String, ByRef bSaiu As Boolean) As String
        Dim info As New ProcessStartInfo("mono", """" & IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, sExe) & """")
        info.UseShellExecute = False
        info.RedirectStandardOutput = True
        info.EnvironmentVariables("VLIB_PLACAS") = sPlacas
        Dim saida As New Text.StringBuilder()
        Using programa As Process = Process.Start(info)
            ' Uma thread lê a saída linha a linha: a leitura assíncrona do Mono às vezes perde a primeira.
            Dim leitor As New Thread(Sub()
                                         Dim sLida As String = programa.StandardOutput.ReadLine()
                                         Do Until sLida Is Nothing
                                             SyncLock saida
                                                 saida.AppendLine(sLida)
                                             End SyncLock
                                             sLida = programa.StandardOutput.ReadLine()
                                         Loop
                                     End Sub)
            leitor.Start()
            Dim relogio As Stopwatch = Stopwatch.StartNew()
            Do Until programa.HasExited OrElse relogio.ElapsedMilliseconds > 20000
                SyncLock saida
                    If saida.ToString().Contains(sLinha) Then Exit Do
                End SyncLock
                Thread.Sleep(50)
            Loop
            bSaiu = programa.WaitForExit(500)
            If Not bSaiu Then programa.Kill()
            leitor.Join()
        End Using
        SyncLock saida
            Return saida.ToString()
        End SyncLock
    End Function

    <Theory>
    <InlineData("VB0404GSM.exe", "4004:4:4", "GetLibVersion(")>
    <InlineData("WAVlibDiag0404FXS.exe", "22032:4:2;19480:4:5", "GetLibVersion(")>
    <InlineData("WAVlib0408.exe", "16904:8:3", "GetLibVersion(")>
    <InlineData("WAVlibDiagE1.exe", "17984:60:1;18944:30:1", "StartVoicerLib() = 0")>
    <InlineData("WAVlibE1.exe", "17984:60:1;18944:30:1", "StartVoicerLib() = 0")>
    Public Sub Programa_AbreOForm1PeloApplicationFramework(ByVal sExe As String, ByVal sPlacas As String, ByVal sLinha As String)
        Dim bSaiu As Boolean
        Assert.Contains(sLinha, Roda(sExe, sPlacas, sLinha, bSaiu))
        Assert.False(bSaiu)
    End Sub

    <Fact>
    Public Sub WAVlibDiagE1_SemPlacas_Encerra()
        Dim bSaiu As Boolean
        Dim sSaida As String = Roda("WAVlibDiagE1.exe", "", "não aparece", bSaiu)
        Assert.Contains("StartVoicerLib() = 1025", sSaida)
        Assert.True(bSaiu)
    End Sub
End Class
