Imports System.IO
Imports System.Runtime.InteropServices

Module Module1

    ''' <summary>
    ''' Looks up the start-up return code nRet in the library's own text using a 300-byte unmanaged
    ''' buffer. It shows that text with sTitulo in lblRetornoVoicerlib, then adds a fixed Portuguese
    ''' description in lblDescricaoErro; nPorta is never read.
    ''' </summary>
    Public Sub MostraRetornoStartVoicerlib(ByRef nPorta As Short, ByVal nRet As Integer, ByVal sTitulo As String)

        Dim sMess, sAux As String
        Dim pBuffer As IntPtr

        sAux = " "
        pBuffer = Marshal.AllocHGlobal(300)
        ' Pega qual o retorno da função que inicializa a VoicerLib
        Form1.vlib.ReturnCodeToString(nRet, pBuffer)
        ' PtrToStringAnsi copies the text up to the first null into a managed string, so freeing
        ' the buffer below leaves sAux intact.
        sAux = Marshal.PtrToStringAnsi(pBuffer)

        sMess = sTitulo & " - " & sAux
        Form1.lblRetornoVoicerlib.Text = sMess & vbNewLine

        Marshal.FreeHGlobal(pBuffer)

        ' A code not listed here leaves lblDescricaoErro showing whatever text it held before.
        Select Case nRet
            Case 0
                Form1.lblDescricaoErro.Text = "Iniciou com sucesso a Voicerlib"
            Case 1024
                Form1.lblDescricaoErro.Text = "Memória insuficiente para iniciar os serviços"
            Case 1108
                Form1.lblDescricaoErro.Text = "A Voicerlib já está inicializada"
            Case 1028
                Form1.lblDescricaoErro.Text = "O número de portas lido é inconsistente, provavelmente causado por problemas de I/O no barramento PCI"
            Case 1029
                Form1.lblDescricaoErro.Text = "Erro ao iniciar o device driver. Só acontece no caso de uma instalação incompleta ou corrompida"
            Case 1030
                Form1.lblDescricaoErro.Text = "Erro ao criar eventos de controle da VoicerLib"
            Case 1280
                Form1.lblDescricaoErro.Text = "Erro ao criar threads de controle"
            Case 1025
                Form1.lblDescricaoErro.Text = "Falha na recuperação do número de placas instaladas"
        End Select

    End Sub

    ''' <summary>
    ''' Does the same lookup with a 100-byte buffer, but appends a time-stamped line to memStatus
    ''' instead of replacing a label.
    ''' </summary>
    Public Sub MostraStatus(ByVal nPorta As Short, ByVal nRet As Integer, ByVal sTitulo As String)

        Dim sMess, sAux As String
        Dim pBuffer As IntPtr

        sAux = " "
        pBuffer = Marshal.AllocHGlobal(100)
        Form1.vlib.ReturnCodeToString(nRet, pBuffer)
        sAux = Marshal.PtrToStringAnsi(pBuffer)

        ' The location prefix takes board, span and port from Form1 state and the txtCanal text;
        ' nPorta only decides whether the prefix appears.
        If nPorta > 0 Then
            sMess = "<" & TimeOfDay & "> - " & "[Placa: " & Form1.nPlacaCorrente & " -  Span: " & Form1.nSpanCorrente & " -  Porta " & Form1.txtCanal.Text & "] - " & sTitulo & " - " & sAux
        Else
            sMess = "<" & TimeOfDay & "> - " & sTitulo & " - " & sAux
        End If

        Form1.memStatus.Text = Form1.memStatus.Text & sMess & vbNewLine
        ' Moving the caret to the end and scrolling there keeps the newest line visible after each
        ' append.
        Form1.memStatus.SelectionStart = Len(Form1.memStatus.Text)
        Form1.memStatus.ScrollToCaret()

        Marshal.FreeHGlobal(pBuffer)

    End Sub

    ''' <summary>
    ''' Filters keystrokes: any character that is not a digit yields 0, and a digit returns its key
    ''' code unchanged. For example, 65 ('A') gives 0 while 55 ('7') gives 55.
    ''' </summary>
    Public Function SoNumeros(ByVal Keyascii As Short) As Short

        If InStr("1234567890", Chr(Keyascii)) = 0 Then
            SoNumeros = 0
        Else
            SoNumeros = Keyascii
        End If

        ' Backspace (8), Enter (13) and Space (32) pass through even though they are not digits.
        Select Case Keyascii

            ' Retorna Keyascii para campos string --------------------
            Case Keys.Back
                SoNumeros = Keyascii
            Case Keys.Return
                SoNumeros = Keyascii
            Case Keys.Space
                SoNumeros = Keyascii

            Case Else
        End Select
    End Function

    Public Sub MostraSinalizacao(ByRef nPorta As Short, ByVal sMess As String)

        Dim sMessAux As String

        ' Unlike MostraStatus, this prefix shows the nPorta value itself.
        If nPorta > 0 Then
            sMessAux = "<" & TimeOfDay & "> - " & "(Porta " & nPorta & ") - " & sMess
        Else
            sMessAux = "<" & TimeOfDay & "> - " & sMess
        End If

        Form1.memStatus.Text = Form1.memStatus.Text & sMessAux & vbNewLine
        Form1.memStatus.SelectionStart = Len(Form1.memStatus.Text)
        Form1.memStatus.ScrollToCaret()

    End Sub

End Module

''' <summary>
''' Holds one Integer state for each named alarm; nothing in this module fills or reads it.
''' </summary>
Public Structure stAlarmes
    Public ALARM_RAIS_state As Integer
    Public ALARM_AISS_state As Integer
    Public ALARM_AIS16S_state As Integer
    Public ALARM_LOSS_state As Integer
    Public ALARM_CRC4_state As Integer
    Public ALARM_MFSYNC_state As Integer
    Public ALARM_SYNC_state As Integer
    Public ALARM_RSLIP_state As Integer
End Structure
