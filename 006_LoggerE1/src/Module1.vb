''' <summary>
''' Sends log lines to three Form1 panes through one shared routine, Mostra, which timestamps each
''' line, tags it with a positive port and scrolls the pane to its end. MostraRetorno turns a
''' library return code into text through an unmanaged buffer and logs it to the status pane.
''' </summary>
Module Module1

    ' The three panes log only while "Log" (ckLog) is checked; "Log R2" (ckMostrarLog) gates the R2/MF lines in Form1.
    Private Sub Mostra(ByVal memLog As TextBox, ByVal nPorta As Short, ByVal sMess As String)
        Dim sLinha As String
        If (Form1.ckLog.Checked = True) Then

            If (nPorta > 0) Then
                ' A port of 0 or below drops the tag: port 3 gives "<time> - (Porta 3) - msg".
                sLinha = "<" & TimeOfDay & "> - " & "(Porta " & nPorta & ") - " & sMess
            Else
                sLinha = "<" & TimeOfDay & "> - " & sMess
            End If
            memLog.Text = memLog.Text & sLinha & vbNewLine
            ' Putting the caret at the end first makes ScrollToCaret show the newest line.
            memLog.SelectionStart = Len(memLog.Text)
            memLog.ScrollToCaret()
        End If
        ' Once a pane reaches MaxLength it is emptied.
        If (memLog.TextLength >= memLog.MaxLength) Then
            ' This check runs whether or not Log is checked.
            memLog.Clear()
        End If
    End Sub

    Public Sub MostraStatus(ByRef nPorta As Short, ByVal sMess As String)
        Mostra(Form1.memStatus, nPorta, sMess)
    End Sub

    Public Sub MostraEntrantes(ByRef nPorta As Short, ByVal sMess As String)
        Mostra(Form1.memEntrantes, nPorta, sMess)
    End Sub

    Public Sub MostraSaintes(ByRef nPorta As Short, ByVal sMess As String)
        Mostra(Form1.memSaintes, nPorta, sMess)
    End Sub

    Public Sub MostraRetorno(ByRef nPorta As Short, ByVal nRet As Integer, ByVal sTitulo As String)
        Dim Ptr As IntPtr

        Ptr = Runtime.InteropServices.Marshal.AllocHGlobal(300)
        Form1.vlib.ReturnCodeToString(CShort(nRet), Ptr)
        MostraStatus(nPorta, sTitulo & " - " & Runtime.InteropServices.Marshal.PtrToStringAnsi(Ptr))
        ' Freed only after PtrToStringAnsi has copied the text into a managed string.
        Runtime.InteropServices.Marshal.FreeHGlobal(Ptr)
    End Sub

End Module
