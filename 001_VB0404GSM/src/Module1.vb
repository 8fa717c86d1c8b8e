Module Module1

    ''' <summary>
    ''' Appends "&lt;time&gt; - (Porta n) - text" to memLog. Port 0 is for board-wide lines, which
    ''' carry no port part. While txtPortaFiltro holds a port, the lines of every other port are
    ''' left out; with the box empty every line shows.
    ''' </summary>
    Public Sub MostraStatus(ByVal nPorta As Short, ByVal sMess As String)

        Dim sMessAux As String

        ' Filtrar pela porta
        If Form1.txtPortaFiltro.Text <> "" AndAlso Val(Form1.txtPortaFiltro.Text) <> nPorta Then
            Exit Sub
        End If

        If nPorta > 0 Then
            sMessAux = "<" & TimeOfDay & "> - " & "(Porta " & nPorta & ") - " & sMess
        Else
            sMessAux = "<" & TimeOfDay & "> - " & sMess
        End If

        Form1.memLog.Text = Form1.memLog.Text & sMessAux & vbNewLine
        ' Mantém a última linha à vista
        Form1.memLog.SelectionStart = Len(Form1.memLog.Text)
        Form1.memLog.ScrollToCaret()

    End Sub

    ''' <summary>
    ''' Logs sTitulo followed by the text of the return code nRet, as MostraStatus does.
    ''' </summary>
    Public Sub MostraRetorno(ByVal nPorta As Short, ByVal nRet As Integer, ByVal sTitulo As String)

        Dim sAux As String
        Dim pBuffer As IntPtr

        ' ReturnCodeToString escreve um texto ANSI neste buffer
        pBuffer = Marshal.AllocHGlobal(100)
        Form1.vlib.ReturnCodeToString(nRet, pBuffer)
        sAux = Marshal.PtrToStringAnsi(pBuffer)
        Marshal.FreeHGlobal(pBuffer)

        MostraStatus(nPorta, sTitulo & " - " & sAux)

    End Sub

    ''' <summary>
    ''' MostraRetorno for the return codes of the GSM calls.
    ''' </summary>
    Public Sub MostraRetornoGSM(ByVal nPorta As Short, ByVal nRet As Integer, ByVal sTitulo As String)
        MostraRetorno(nPorta, nRet, sTitulo)
    End Sub

End Module
