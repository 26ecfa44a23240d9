Imports System.Runtime.InteropServices

Module Module1

    Public Sub MostraStatus(ByVal nPorta As Short, ByVal sMensagem As String)
        Dim strStatus As String
        ' A port above 0 adds a "(Porta n)" prefix; port 0, used for events not tied to one port,
        ' logs only the time and the message.
        If nPorta > 0 Then
            strStatus = "<" + TimeOfDay + ">  " + "(Porta " + nPorta.ToString + ") - " + sMensagem
        Else
            strStatus = "<" + TimeOfDay + ">  " + sMensagem
        End If
        Form1.memStatus.Text = Form1.memStatus.Text + strStatus + vbNewLine
        ' Putting the caret at the end before ScrollToCaret keeps the newest line in view.
        Form1.memStatus.SelectionStart = Len(Form1.memStatus.Text)
        Form1.memStatus.ScrollToCaret()
    End Sub

    ''' <summary>
    ''' Turns a library return code into text through a 100-byte unmanaged block.
    ''' </summary>
    Public Sub MostraStatus(ByVal nPorta As Short, ByVal nRet As Integer, ByVal sTitulo As String)
        Dim ptString As IntPtr

        'aloca memória para a string de retorno
        ptString = Marshal.AllocHGlobal(100)
        'recupera mensagem da Voicerlib.DLL
        Form1.vlib.ReturnCodeToString(CType(nRet, Short), ptString)
        ' The block is read before FreeHGlobal releases it.
        MostraStatus(nPorta, sTitulo + " - " + Marshal.PtrToStringAnsi(ptString))
        'desaloca memória de retorno
        Marshal.FreeHGlobal(ptString)
    End Sub
End Module
