' Helpers that turn library return codes into text and append timestamped lines to the form's
' status box. Each helper that reads a code's text allocates an unmanaged buffer, has Form1.vlib
' write an ANSI string into it, reads it back with PtrToStringAnsi, and frees it within the same
' call. All output goes to controls on the Form1 default instance (memStatus, lblRetornoVoicerlib,
' lblDescricaoErro). This makes these helpers usable only where that instance is reachable.
Imports System.Runtime.InteropServices

Module Module1

    ''' <summary>
    ''' Writes the library's text for nRet to lblRetornoVoicerlib, replacing its previous text,
    ''' using a 300-byte buffer. It then sets a fixed description in lblDescricaoErro.
    ''' </summary>
    Public Sub MostraRetornoStartVoicerlib(ByVal nRet As Integer, ByVal sTitulo As String)
        Dim sMensagem As String = ""
        Dim ptString As IntPtr
        Dim strString As String = ""
        'aloca memória para a string de retorno
        ptString = Marshal.AllocHGlobal(300)
        'recupera mensagem da Voicerlib.DLL
        Form1.vlib.ReturnCodeToString(CType(nRet, Short), ptString)
        'Concatena string com mensagem da Voicerlib.DLL
        strString = Marshal.PtrToStringAnsi(ptString)
        ' For a title "Inicia" the label reads "Inicia - " followed by the library's text for the
        ' code.
        sMensagem = sTitulo + " - " + strString
        'Atualiza label de retorno
        Form1.lblRetornoVoicerlib.Text = sMensagem + vbNewLine
        'desaloca memória de retorno
        Marshal.FreeHGlobal(ptString)

        ' Only the codes listed here update lblDescricaoErro; any other code leaves its previous
        ' text in place.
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
    ''' Same as the three-argument MostraStatus, but it gets the text from
    ''' ReturnCodeToStringCauseBusy and separates the timestamp with " - ".
    ''' </summary>
    Public Sub MostraStatusBusy(ByVal nPorta As Short, ByVal nRet As Integer, ByVal sTitulo As String)
        Dim strStatus As String
        Dim ptString As IntPtr
        Dim strString As String = " "

        'aloca memória para a string de retorno
        ptString = Marshal.AllocHGlobal(100)

        'recupera mensagem da Voicerlib.DLL
        Form1.vlib.ReturnCodeToStringCauseBusy(CType(nRet, Short), ptString)

        'Concatena string com mensagem da Voicerlib.DLL
        strString = Marshal.PtrToStringAnsi(ptString)
        ' A port of 0 or less drops the port part. Port 3 gives "<time> - (Porta 3) - title -
        ' text".
        If nPorta > 0 Then
            strStatus = "<" + TimeOfDay + "> - (Porta " + nPorta.ToString + ") - " + sTitulo + " - " + strString

        Else
            strStatus = "<" + TimeOfDay + "> - " + sTitulo + " - " + strString
        End If

        'Atualiza label de retorno

        Form1.memStatus.Text = Form1.memStatus.Text + strStatus + vbNewLine
        ' Moving the caret to the end and scrolling keeps the newest appended line visible.
        Form1.memStatus.SelectionStart = Len(Form1.memStatus.Text)
        Form1.memStatus.ScrollToCaret()

        'desaloca memória de retorno
        Marshal.FreeHGlobal(ptString)

    End Sub

    ''' <summary>
    ''' Returns the key code unchanged for digits, backspace (8), enter (13) and space (32), and
    ''' returns 0 for any other key. For example, 65 ("A") is not found by InStr, so the result is
    ''' 0.
    ''' </summary>
    Public Function SoNumeros(ByVal Keyascii As Short) As Short
        If InStr("1234567890", Chr(Keyascii)) = 0 Then
            SoNumeros = 0
        Else
            SoNumeros = Keyascii
        End If
        ' This runs after the digit test, so these three keys override the 0 set above.
        Select Case Keyascii
            Case 8 'permite o backspace
                SoNumeros = Keyascii
            Case 13 'permite enter
                SoNumeros = Keyascii
            Case 32 'Permite espaco
                SoNumeros = Keyascii
        End Select
    End Function

    ''' <summary>
    ''' nPorta is passed ByRef but never changed here. Lines use " - " after the timestamp, unlike
    ''' MostraStatus's two spaces.
    ''' </summary>
    Public Sub MostraSinalizacao(ByRef nPorta As Short, ByVal sMess As String)
        Dim strStatus As String = ""
        If nPorta > 0 Then
            strStatus = "<" + TimeOfDay + "> - " + "(Porta " + nPorta.ToString + ") - " + sMess
        Else
            strStatus = "<" + TimeOfDay + "> - " + sMess
        End If
        Form1.memStatus.Text = Form1.memStatus.Text + strStatus + Chr(13) + Chr(10)
        Form1.memStatus.SelectionStart = Len(Form1.memStatus.Text)
        Form1.memStatus.ScrollToCaret()

    End Sub

    ''' <summary>
    ''' Appends a plain message without looking up any return code. chkGravaTxRx_CheckedChanged uses
    ''' it to report successful enabling or disabling.
    ''' </summary>
    Public Sub MostraStatus(ByVal nPorta As Short, ByVal sMensagem As String)
        Dim strStatus As String
        If nPorta > 0 Then
            strStatus = "<" + TimeOfDay + ">  " + "(Porta " + nPorta.ToString + ") - " + sMensagem
        Else
            strStatus = "<" + TimeOfDay + ">  " + sMensagem
        End If
        Form1.memStatus.Text = Form1.memStatus.Text + strStatus + Chr(13) + Chr(10)
        Form1.memStatus.SelectionStart = Len(Form1.memStatus.Text)
        Form1.memStatus.ScrollToCaret()

    End Sub

    ''' <summary>
    ''' Appends the title plus the library's text for nRet, read through a 100-byte buffer.
    ''' chkGravaTxRx_CheckedChanged uses it to report failed calls.
    ''' </summary>
    Public Sub MostraStatus(ByVal nPorta As Short, ByVal nRet As Integer, ByVal sTitulo As String)
        Dim strStatus As String = ""
        Dim ptString As IntPtr
        Dim strString As String = ""

        'aloca memória para a string de retorno
        ptString = Marshal.AllocHGlobal(100)

        'recupera mensagem da Voicerlib.DLL
        Form1.vlib.ReturnCodeToString(CType(nRet, Short), ptString)

        'Concatena string com mensagem da Voicerlib.DLL
        strString = Marshal.PtrToStringAnsi(ptString)

        ' Port 5, title "Erro" gives "<time>  (Porta 5) - Erro - " followed by the code's text.
        If nPorta > 0 Then
            strStatus = "<" + TimeOfDay + ">  " + "(Porta " + nPorta.ToString + ") - " + sTitulo + " - " + strString
        Else
            strStatus = "<" + TimeOfDay + ">  " + sTitulo + " - " + strString
        End If

        'Atualiza label de retorno

        Form1.memStatus.Text = Form1.memStatus.Text + strStatus + vbNewLine
        Form1.memStatus.SelectionStart = Len(Form1.memStatus.Text)
        Form1.memStatus.ScrollToCaret()
        'desaloca memória de retorno
        Marshal.FreeHGlobal(ptString)

    End Sub
End Module
