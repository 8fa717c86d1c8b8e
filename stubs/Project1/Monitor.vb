' Substituto simples, escrito para este projeto, do monitor de sinalização R2:
' mostra numa lista, uma linha por datagrama, o texto de depuração que a biblioteca
' da placa envia por UDP à porta 623 desta máquina (127.0.0.1).
' 004 e 005 o abrem pelo botão "Monitorar Sinalização R2" (Project1.exe).

Public Class Monitor
    Inherits Form

    Private Const Porta As Integer = 623
    Private ReadOnly lstLinhas As New ListBox()
    Private _udp As UdpClient

    <STAThread>
    Public Shared Sub Main()
        Application.EnableVisualStyles()
        Application.Run(New Monitor())
    End Sub

    Public Sub New()
        Text = "Monitor de Sinalização R2 - porta UDP " & Porta
        ClientSize = New Size(640, 400)
        lstLinhas.Dock = DockStyle.Fill
        lstLinhas.IntegralHeight = False
        lstLinhas.HorizontalScrollbar = True
        Controls.Add(lstLinhas)
    End Sub

    Protected Overrides Sub OnLoad(e As EventArgs)
        MyBase.OnLoad(e)
        Try
            ' Sem reutilizar o endereço: um segundo monitor aberto deve falhar aqui (o
            ' Mono no Linux liga o SO_REUSEADDR por omissão).
            _udp = New UdpClient(AddressFamily.InterNetwork)
            _udp.Client.SetSocketOption(SocketOptionLevel.Socket, SocketOptionName.ReuseAddress, False)
            _udp.Client.Bind(New IPEndPoint(IPAddress.Loopback, Porta))
        Catch ex As SocketException
            lstLinhas.Items.Add("Não foi possível abrir a porta UDP " & Porta & ": " & ex.Message)
            Return
        End Try
        lstLinhas.Items.Add(Now.ToString("HH:mm:ss") & " Aguardando datagramas em 127.0.0.1:" & Porta & "...")
        Dim t As New Threading.Thread(AddressOf Receber) With {.IsBackground = True, .Name = "Receber UDP"}
        t.Start()
    End Sub

    ' Thread de recepção: cada datagrama vira uma linha, acrescentada na thread da janela.
    Private Sub Receber()
        Dim origem As New IPEndPoint(IPAddress.Any, 0)
        Try
            Do
                Dim dados As Byte() = _udp.Receive(origem)
                Dim linha As String = Now.ToString("HH:mm:ss") & " " &
                    System.Text.Encoding.Default.GetString(dados).TrimEnd(ControlChars.NullChar, ControlChars.Cr, ControlChars.Lf)
                BeginInvoke(New Action(Of String)(AddressOf Acrescentar), linha)
            Loop
        Catch ex As ObjectDisposedException
            ' socket fechado ao fechar a janela
        Catch ex As SocketException
            ' idem
        Catch ex As InvalidOperationException
            ' janela já destruída
        End Try
    End Sub

    Private Sub Acrescentar(linha As String)
        lstLinhas.Items.Add(linha)
        lstLinhas.TopIndex = lstLinhas.Items.Count - 1
    End Sub

    Protected Overrides Sub OnFormClosed(e As FormClosedEventArgs)
        If _udp IsNot Nothing Then _udp.Close()
        MyBase.OnFormClosed(e)
    End Sub
End Class
