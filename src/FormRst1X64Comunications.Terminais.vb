Partial Public Class FormRst1X64Comunications

    ' Terminals served so far; a terminal's place here is its index T in the X_ arrays.
    Private ReadOnly terminais As New List(Of String)

    ''' <summary>
    ''' Each received screen's fields are written to this form's variables of the same name, and the
    ''' terminal timer then starts.
    ''' </summary>
    Private Sub FormRst1X64Comunications_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The fields of each received screen go to this form's same-named variables.
        Terminals.Variables = Me
        TimerTerminais.Start()
    End Sub

    Private Sub TimerTerminais_Tick(sender As Object, e As EventArgs) Handles TimerTerminais.Tick
        ' At most one pending terminal id is handled per tick, and a Nothing id ends the tick.
        Dim id = Terminals.Pending()
        If id Is Nothing Then Return
        T = terminais.IndexOf(id)
        ' IndexOf gives -1 for an unseen terminal, which is then appended and every X_ array grown
        ' to fit it. For example, with 2 terminals known, a new id gets T = 2 and the arrays grow
        ' to 3 elements.
        If T < 0 Then
            terminais.Add(id)
            T = terminais.Count - 1
            DimensionaTerminais(terminais.Count)
            ' List rows are added in the same order as terminais, so row T matches X_ index T.
            lstTerminais.Items.Add(id)
        End If
        ReceiveScreen(id, "")
        ' The row is rebuilt after ReceiveScreen so it shows the X_ values at index T as they
        ' stand then.
        lstTerminais.Items(T) = id & "  " & X_Nome(T) & "  " & X_EcraRec(T) & " -> " & X_EcraEnv(T)
    End Sub

    Private Sub DimensionaTerminais(n As Integer)
        ' ReDim Preserve keeps existing entries, and an upper bound of n - 1 gives each array
        ' exactly n elements.
        ReDim Preserve X_Nome(n - 1), x_login(n - 1), X_Pass(n - 1), X_Qtd(n - 1), X_NumOperadores(n - 1)
        ReDim Preserve X_CARROs(n - 1), X_LOTEs(n - 1), X_Sscc(n - 1), X_CARRO(n - 1), X_Maquina(n - 1)
        ReDim Preserve X_IdMovimentoMaq(n - 1), X_CodDesenho(n - 1), X_ArtigoCod(n - 1), X_ArtigoDescricao(n - 1)
        ReDim Preserve X_Lote(n - 1), X_QtdActual(n - 1), X_Eliminado(n - 1), x_DataRececao(n - 1), x_DataInicio(n - 1)
        ReDim Preserve x_DataFim(n - 1), x_DataExp(n - 1), X_EcraRec(n - 1), X_EcraEnv(n - 1)
    End Sub

End Class
