Imports System.Runtime.InteropServices

Module Module1

    ''' <summary>
    ''' Appends a timestamped line to memLog. While "Filtrar pela porta" (txtPortaFiltro) holds a
    ''' port, only lines of that port show; an empty box shows every line.
    ''' </summary>
    Public Sub MostraStatus(ByVal nPorta As Short, ByVal sMensagem As String)
        Dim strStatus As String
        If Form1.txtPortaFiltro.Text.Trim <> "" AndAlso Form1.txtPortaFiltro.Text.Trim <> nPorta.ToString Then
            Exit Sub
        End If
        If nPorta > 0 Then
            strStatus = "<" + TimeOfDay + ">  " + "(Porta " + nPorta.ToString + ") - " + sMensagem
        Else
            strStatus = "<" + TimeOfDay + ">  " + sMensagem
        End If
        Form1.memLog.Text = Form1.memLog.Text + strStatus + vbNewLine
        Form1.memLog.SelectionStart = Len(Form1.memLog.Text)
        Form1.memLog.ScrollToCaret()
    End Sub

    ''' <summary>
    ''' Adds the library's text for nRet after sTitulo. The 100-byte buffer is freed only after its
    ''' text is copied.
    ''' </summary>
    Public Sub MostraRetorno(ByVal nPorta As Short, ByVal nRet As Integer, ByVal sTitulo As String)
        Dim ptString As IntPtr

        'aloca memória para a string de retorno
        ptString = Marshal.AllocHGlobal(100)
        'recupera mensagem da Voicerlib.DLL
        Form1.vlib.ReturnCodeToString(CType(nRet, Short), ptString)
        MostraStatus(nPorta, sTitulo + " - " + Marshal.PtrToStringAnsi(ptString))
        'desaloca memória de retorno
        Marshal.FreeHGlobal(ptString)
    End Sub

    ''' <summary>
    ''' The same for a failed GSM call, with its code.
    ''' </summary>
    Public Sub MostraRetornoGSM(ByVal nPorta As Short, ByVal nRet As Integer, ByVal sTitulo As String)
        MostraRetorno(nPorta, nRet, sTitulo + " - Erro GSM " + nRet.ToString)
    End Sub
End Module
