Imports System.Collections.Concurrent
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The forms, the control and the board's events live on one thread for the whole run, as in a
''' program: each test body runs there, and Pump lets the board's posted events arrive.
''' </summary>
Public Module Ui
    Private ReadOnly trabalho As New BlockingCollection(Of Action)
    Private ReadOnly thread As Thread = IniciaThread()

    Private Function IniciaThread() As Thread
        Dim t As New Thread(Sub()
                                For Each acao In trabalho.GetConsumingEnumerable()
                                    acao()
                                Next
                            End Sub)
        t.IsBackground = True
        t.SetApartmentState(ApartmentState.STA)
        t.Start()
        Return t
    End Function

    Public Sub Run(ByVal corpo As Action)
        Dim erro As Exception = Nothing
        Using feito As New ManualResetEventSlim
            trabalho.Add(Sub()
                             Try
                                 corpo()
                             Catch ex As Exception
                                 erro = ex
                             End Try
                             feito.Set()
                         End Sub)
            feito.Wait()
        End Using
        If erro IsNot Nothing Then Throw New Exception(erro.Message, erro)
    End Sub

    ''' <summary>Pumps the form's messages until the condition holds (5 s unless told).</summary>
    Public Function Pump(ByVal condicao As Func(Of Boolean), Optional ByVal segundos As Integer = 5) As Boolean
        Dim limite = DateTime.Now.AddSeconds(segundos)
        Do Until condicao() OrElse DateTime.Now > limite
            Application.DoEvents()
            Thread.Sleep(10)
        Loop
        Return condicao()
    End Function

    ''' <summary>Waits for the text to show in the box, and fails with the box's text when it does not.</summary>
    Public Sub Espera(ByVal caixa As Control, ByVal texto As String)
        Pump(Function() caixa.Text.Contains(texto))
        Assert.True(caixa.Text.Contains(texto), texto & " not in:" & vbLf & caixa.Text)
    End Sub

    ''' <summary>Runs the action, answering OK to each message box it shows; gives the boxes' captions.</summary>
    Public Function Responde(ByVal acao As Action) As List(Of String)
        Dim titulos As New List(Of String)
        Using relogio As New System.Windows.Forms.Timer With {.Interval = 100}
            AddHandler relogio.Tick, Sub()
                                         For Each caixa In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Modal).ToList()
                                             titulos.Add(caixa.Text)
                                             caixa.Close()
                                         Next
                                     End Sub
            relogio.Start()
            acao()
        End Using
        Return titulos
    End Function

    ''' <summary>Hands the board a line from the line side, as standard input would.</summary>
    Public Sub Linha(ByVal vlib As AxvoicerlibLib.Axvoicerlib, ByVal texto As String)
        vlib.GetOcx().Line(texto)
    End Sub
End Module
