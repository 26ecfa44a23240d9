''' <summary>
''' Appends timestamped lines to the memStatus, memEntrantes and memSaintes text boxes on Form1, but
''' only while ckMostrarLog is checked, except MostraRetorno. Each line starts with the time of day
''' and, when the port number is positive, the port. MostraRetorno first turns a numeric return code
''' into text through vlib, then logs it with a title.
''' </summary>
Module Module1

    Public Sub MostraStatus(ByRef nPorta As Short, ByVal sMess As String)
        Dim sLinha As String
        If (Form1.ckMostrarLog.Checked = True) Then

            ' For example, nPorta 3 gives "<time> - (Porta 3) - msg", while 0 or a negative value
            ' leaves out the port part.
            If (nPorta > 0) Then
                sLinha = "<" & TimeOfDay & "> - " & "(Porta " & nPorta & ") - " & sMess
            Else
                sLinha = "<" & TimeOfDay & "> - " & sMess
            End If
            Form1.memStatus.Text = Form1.memStatus.Text & sLinha & vbNewLine
            ' Moving the caret to the end before ScrollToCaret keeps the newest line in view.
            Form1.memStatus.SelectionStart = Len(Form1.memStatus.Text)
            Form1.memStatus.ScrollToCaret()
            ' Once the text reaches MaxLength the whole box is emptied, so older lines are dropped
            ' instead of new ones being refused.
            If (Form1.memStatus.TextLength >= Form1.memStatus.MaxLength) Then
                Form1.memStatus.Clear()
            End If
        End If
    End Sub

    Public Sub MostraEntrantes(ByRef nPorta As Short, ByVal sMess As String)
        Dim sLinha As String
        If (Form1.ckMostrarLog.Checked = True) Then

            If (nPorta > 0) Then
                sLinha = "<" & TimeOfDay & "> - " & "(Porta " & nPorta & ") - " & sMess
            Else
                sLinha = "<" & TimeOfDay & "> - " & sMess
            End If
            Form1.memEntrantes.Text = Form1.memEntrantes.Text & sLinha & vbNewLine
            Form1.memEntrantes.SelectionStart = Len(Form1.memEntrantes.Text)
            Form1.memEntrantes.ScrollToCaret()
        End If
        ' This size check runs even when ckMostrarLog is unchecked, unlike the one in
        ' MostraStatus.
        If (Form1.memEntrantes.TextLength >= Form1.memEntrantes.MaxLength) Then
            Form1.memEntrantes.Clear()
        End If
    End Sub

    Public Sub MostraSaintes(ByRef nPorta As Short, ByVal sMess As String)
        Dim sLinha As String
        If (Form1.ckMostrarLog.Checked = True) Then

            If (nPorta > 0) Then
                sLinha = "<" & TimeOfDay & "> - " & "(Porta " & nPorta & ") - " & sMess
            Else
                sLinha = "<" & TimeOfDay & "> - " & sMess
            End If
            Form1.memSaintes.Text = Form1.memSaintes.Text & sLinha & vbNewLine
            Form1.memSaintes.SelectionStart = Len(Form1.memSaintes.Text)
            Form1.memSaintes.ScrollToCaret()
        End If
        If (Form1.memSaintes.TextLength >= Form1.memSaintes.MaxLength) Then
            Form1.memSaintes.Clear()
        End If
    End Sub

    ''' <summary>
    ''' Writes to memStatus whether or not ckMostrarLog is checked, and never clears the box at
    ''' MaxLength.
    ''' </summary>
    Public Sub MostraRetorno(ByRef nPorta As Short, ByVal nRet As Integer, ByVal sTitulo As String)
        Dim sLinha As String
        Dim sBuffer As String = " "
        Dim Ptr As IntPtr

        ' ReturnCodeToString writes ANSI text into this 300-byte unmanaged buffer, which is copied
        ' to a managed string before FreeHGlobal releases it.
        Ptr = Runtime.InteropServices.Marshal.AllocHGlobal(300)
        ' CShort throws an OverflowException when nRet is outside the Short range.
        Form1.vlib.ReturnCodeToString(CShort(nRet), Ptr)
        sBuffer = Runtime.InteropServices.Marshal.PtrToStringAnsi(Ptr)
        Runtime.InteropServices.Marshal.FreeHGlobal(Ptr)

        If (nPorta > 0) Then
            sLinha = "<" & TimeOfDay & "> - " & "(Porta " & nPorta & ") - " & sTitulo & " - " & sBuffer
        Else
            sLinha = "<" & TimeOfDay & "> - " & sTitulo & " - " & sBuffer
        End If
        Form1.memStatus.Text = Form1.memStatus.Text & sLinha & vbNewLine
        Form1.memStatus.SelectionStart = Len(Form1.memStatus.Text)
        Form1.memStatus.ScrollToCaret()
    End Sub


End Module
