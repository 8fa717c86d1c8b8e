Module Module1

    ''' <summary>
    ''' Appends one line to memStatus. A positive port adds "(Porta n)"; port 0 is board-wide.
    ''' </summary>
    Public Sub MostraStatus(ByVal nPorta As Short, ByVal sMess As String)

        Dim sMessAux As String

        If nPorta > 0 Then
            sMessAux = "<" & TimeOfDay & "> - " & "(Porta " & nPorta & ") - " & sMess
        Else
            sMessAux = "<" & TimeOfDay & "> - " & sMess
        End If

        Form1.memStatus.Text = Form1.memStatus.Text & sMessAux & vbNewLine
        ' Caret no fim e rolagem: a linha mais nova fica visível.
        Form1.memStatus.SelectionStart = Len(Form1.memStatus.Text)
        Form1.memStatus.ScrollToCaret()

    End Sub

    ''' <summary>
    ''' Logs the title followed by the library's text for the return code.
    ''' </summary>
    Public Sub MostraRetorno(ByVal nPorta As Short, ByVal nRet As Integer, ByVal sTitulo As String)

        Dim sAux As String
        Dim pBuffer As IntPtr

        ' ReturnCodeToString escreve um texto ANSI neste buffer não gerenciado
        pBuffer = Marshal.AllocHGlobal(100)
        Form1.vlib.ReturnCodeToString(nRet, pBuffer)
        sAux = Marshal.PtrToStringAnsi(pBuffer)
        Marshal.FreeHGlobal(pBuffer)

        MostraStatus(nPorta, sTitulo & " - " & sAux)

    End Sub

End Module
