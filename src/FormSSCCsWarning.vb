''' <summary>
''' Lets the user pick a machine and then one of the SSCCs flagged with a warning in that machine's
''' open production run, and returns the choice through the public SSCC field. On load, machines are
''' read from the database and shown as buttons. Pressing a machine button looks up that machine's
''' unconcluded movement id and then lists its warned SSCCs as a second row of buttons. Pressing an
''' SSCC button highlights it and stores its text in SSCC. SSCC survives closing only when Save is
''' pressed with a selection, because Save sets fechaConfirmado just before closing and FormClosing
''' clears SSCC whenever that flag is not set.
''' </summary>
Public Class FormSSCCsWarning

#Region "VAR"
    ''' <summary>
    ''' Result read by the caller after the form closes, where an empty string means nothing was
    ''' chosen.
    ''' </summary>
    Public SSCC As String = String.Empty
    Private lstMaquinas As New List(Of maquina)()
    Private lstSSCC As New List(Of String)()
    ''' <summary>
    ''' Set only by Save, then read and reset in FormClosing.
    ''' </summary>
    Private fechaConfirmado As Boolean = False
#End Region

#Region "FUNCTIONS AND PROCEDURES"

    ''' <summary>
    ''' Clearing cascades: machine buttons, then the machine name, then the SSCC buttons and the
    ''' selected SSCC.
    ''' </summary>
    Private Sub limpaMaquinas()
        flpMaquinas.Controls.Clear()
        lstMaquinas = New List(Of maquina)
        limpaMaquina()
    End Sub
    Private Sub limpaMaquina()
        txtMaquina.Text = ""
        limpaSSCCs()
    End Sub

    Private Sub carregaMaquinas()
        ' Clears first so that a reload does not add a second set of buttons.
        limpaMaquinas()

        Dim mc = New maquina()
        lstMaquinas = mc.getMaquinas()
        For Each ma As maquina In lstMaquinas
            ' Adding Button control to FlowLayoutPanel using Add method.  
            Dim btn As New Button()
            ' Tag holds the description, which is shown in txtMaquina, and Text holds the code,
            ' which is passed to the movement query.
            btn.Tag = ma.nome
            ' Sets the ButtonText   
            btn.Text = ma.codigo
            btn.BackColor = SystemColors.Control
            ' Buttons fill the panel height less 10, so a 60-pixel panel gives 50-pixel buttons.
            btn.Height = flpMaquinas.Height - 10
            btn.Width = 75
            btn.Margin = New Padding(1)
            flpMaquinas.Controls.Add(btn)
            ' Reacts on MouseDown, not Click, so selection happens on press, and the handler
            ' filters out the right button.
            AddHandler btn.MouseDown, AddressOf RespondeBotoesMaquina
        Next
    End Sub
    Private Sub RespondeBotoesMaquina(sender As Object, e As MouseEventArgs)
        Dim bt As Button = DirectCast(sender, Button)

        ' A right press does nothing, while left, middle or any other button selects.
        If e.Button <> MouseButtons.Right Then
            For Each c As Control In flpMaquinas.Controls
                c.BackColor = SystemColors.Control
            Next

            For Each c As Control In flpMaquinas.Controls
                ' Matches by code text, so buttons that share a code would be highlighted
                ' together.
                If c.Text = bt.Text Then
                    c.BackColor = Color.FromArgb(172, 172, 172)
                End If
            Next

            ' actualizar máquina
            txtMaquina.Text = bt.Tag
            ' carregar lista de idMovimentos para o botão selecionado
            carregaIdMov(bt.Text)
        End If
    End Sub
    Private Sub carregaIdMov(ByVal maquina As String)

        Dim Connection As SqlClient.SqlConnection = New SqlClient.SqlConnection(BETRACEDLL.Class_RstGlobais.conexao)
        Dim cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand
        Dim RstMov As SqlClient.SqlDataReader
        Dim idMov As Integer = 0

        Try
            Connection.Open()
            cmd.Connection = Connection
            ' An open run is one whose BitConcluida is NULL, and only the first row returned is
            ' used.
            cmd.CommandText = "SELECT IntId FROM M04_MovimentosMaquina WHERE BitConcluida IS NULL AND StrCodMaquina = @maquina "
            cmd.Parameters.AddWithValue("@maquina", maquina)
            RstMov = cmd.ExecuteReader
            If (RstMov.HasRows) Then
                RstMov.Read()
                idMov = RstMov.Item("IntId")
            Else
                ' This sends the no-run case to the same message as database errors and leaves
                ' idMov at 0, so the SSCC list is cleared instead of reloaded.
                Throw New Exception("Nenhuma produção na máquina.")
            End If
            RstMov.Close()
        Catch ex As Exception
            MsgBox("Erro ao carregar produção em máquina." + vbNewLine + "ERRO: " + ex.Message)
            ' Any failure, including the no-run case, leads to the clearing branch below.
            idMov = 0
        Finally
            Connection.Close()
            RstMov = Nothing
            cmd = Nothing
            Connection = Nothing
        End Try

        ' carrega sscc ou sifir a lista
        If (Not idMov = 0) Then
            ' Reached only with a non-zero movement id.
            lstSSCC = carregaSSCCs(idMov)
            ' Nothing means carregaSSCCs has already shown its error, so an empty list is used and
            ' listaSSCCs just clears the panel without a second message.
            If lstSSCC Is Nothing Then
                lstSSCC = New List(Of String)()
            ElseIf lstSSCC.Count() = 0 Then
                ' After this message, listaSSCCs still runs and empties the panel along with any
                ' earlier selection.
                MsgBox("Nenhum SSCC com aviso para a máquina selecionada.")
            End If
            listaSSCCs(lstSSCC)
        Else
            limpaSSCCs()
        End If
    End Sub
    ''' <summary>
    ''' Reports any database error and returns Nothing. Rows whose StrSSCC cannot be converted to a
    ''' string, such as NULL, are skipped.
    ''' </summary>
    Private Function carregaSSCCs(ByVal idMovimento) As List(Of String)

        Dim lst As New List(Of String)()

        Dim Connection As SqlClient.SqlConnection = New SqlClient.SqlConnection(BETRACEDLL.Class_RstGlobais.conexao)
        Dim cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand
        Dim RstSSCC As SqlClient.SqlDataReader

        Try
            Connection.Open()
            cmd.Connection = Connection
            ' Only rows flagged with BitWarning = 1 for this movement are listed.
            cmd.CommandText = "SELECT StrSSCC FROM M03_MovimentosProducao WHERE intIdMovimentoMaq = @idMovimento AND BitWarning = 1"
            cmd.Parameters.AddWithValue("@idMovimento", idMovimento)

            RstSSCC = cmd.ExecuteReader

            While RstSSCC.Read()
                Try
                    ' The inner Try drops a single bad row without ending the read loop.
                    lst.Add(RstSSCC.Item("StrSSCC"))
                Catch ex As Exception

                End Try
            End While

            RstSSCC.Close()

        Catch ex As Exception
            MsgBox("Erro ao carregar SSCCs." + vbNewLine + "ERRO: " + ex.Message)
            ' Nothing, rather than an empty list, tells the caller the load failed.
            lst = Nothing
        Finally
            Connection.Close()
            RstSSCC = Nothing
            cmd = Nothing
            Connection = Nothing
        End Try
        Return lst
    End Function

    Private Sub limpaSSCCs()
        flpSSCCs.Controls.Clear()
        limpaSSCC()
    End Sub
    Private Sub limpaSSCC()
        ' Because every SSCC panel clear also calls this, an SSCC chosen under a previous machine
        ' cannot be saved under a new one.
        SSCC = ""
    End Sub

    Private Sub listaSSCCs(ByVal lst As List(Of String))
        ' Removes old buttons and the old selection before adding the new ones.
        limpaSSCCs()
        For Each s As String In lst
            ' Adding Button control to FlowLayoutPanel using Add method.  
            Dim btn As New Button
            ' Tag and Text both hold the SSCC, and the press handler matches on Tag.
            btn.Tag = s
            btn.Text = s
            btn.BackColor = SystemColors.Control
            btn.Height = 50
            btn.Width = 150
            btn.Margin = New Padding(1)
            flpSSCCs.Controls.Add(btn)
            AddHandler btn.MouseDown, AddressOf RespondeBotoesSSCC
        Next
    End Sub
    Private Sub RespondeBotoesSSCC(sender As Object, e As MouseEventArgs)
        Dim bt As Button = DirectCast(sender, Button)

        If e.Button <> MouseButtons.Right Then
            For Each c As Control In flpSSCCs.Controls
                c.BackColor = SystemColors.Control
            Next

            For Each c As Control In flpSSCCs.Controls
                ' Compares Tag values, so if duplicate SSCCs were listed, all would be highlighted
                ' and SSCC would end up holding the last match.
                If c.Tag = bt.Tag Then
                    c.BackColor = Color.FromArgb(172, 172, 172)
                    SSCC = c.Text
                End If
            Next
        End If
    End Sub


#End Region

#Region "EVENTS"

    Private Sub FormSSCCsWarning_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        carregaMaquinas()
    End Sub
    Private Sub BtnSave_Click(sender As Object, e As EventArgs) Handles BtnSave.Click
        ' Saving requires a selected SSCC and otherwise leaves the form open.
        If (SSCC = "") Then
            MsgBox("Selecione o SSCC.")
        Else
            ' Must be set before Close, because Close raises FormClosing, which would otherwise
            ' clear SSCC.
            fechaConfirmado = True
            Me.Close()
        End If
    End Sub
    Private Sub BtnCancel_Click(sender As Object, e As EventArgs) Handles BtnCancel.Click
        ' Also covered by FormClosing, since fechaConfirmado is false on this path.
        SSCC = ""
        Me.Close()
    End Sub
    Private Sub FormSSCCsWarning_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        If Not fechaConfirmado Then
            SSCC = ""
        End If
        ' Reset so that reopening the same instance starts unconfirmed.
        fechaConfirmado = False
    End Sub

#End Region

#Region "CLASSES"

    ''' <summary>
    ''' One machine row, with code, description, layer count and planning IP. getMaquinas is an
    ''' instance method but reads no instance state.
    ''' </summary>
    Public Class maquina
        Private codMaquina As String
        Private nomeMaquina As String
        Private nrTabuleiros As Integer
        Private ipEcra As String

        Public Property codigo() As String
            Get
                Return codMaquina
            End Get
            Set(ByVal value As String)
                codMaquina = value
            End Set
        End Property

        Public Property nome() As String
            Get
                Return nomeMaquina
            End Get
            Set(ByVal value As String)
                nomeMaquina = value
            End Set
        End Property

        Public Property tabuleiros() As Integer
            Get
                Return nrTabuleiros
            End Get
            Set(ByVal value As Integer)
                nrTabuleiros = value
            End Set
        End Property

        Public Property ip() As String
            Get
                Return ipEcra
            End Get
            Set(ByVal value As String)
                ipEcra = value
            End Set
        End Property

        Public Function getMaquinas() As List(Of maquina)

            Dim lst As New List(Of maquina)()

            Dim Connection As SqlClient.SqlConnection = New SqlClient.SqlConnection(BETRACEDLL.Class_RstGlobais.conexao)
            Dim cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand
            Dim RstMaq As SqlClient.SqlDataReader

            Try
                Connection.Open()
                cmd.Connection = Connection
                ' Only machines of type 1 that are not in maintenance are read, ordered by code,
                ' so the buttons appear in code order.
                cmd.CommandText = "SELECT StrCodMaquina,StrDescricao,IntQtdCamadas,StrPlaneamentoIP " &
                                  "FROM T07_Maquinas WHERE intTipoMaquina = 1 AND BitManutencao = 0 ORDER BY StrCodMaquina"

                RstMaq = cmd.ExecuteReader

                ' The outer loop walks every result set the reader returns, and the inner loop
                ' reads every row of each set.
                Do
                    While RstMaq.Read()
                        ' A row whose code, description or layer count fails to convert, such as a
                        ' NULL, is left out of the list.
                        Try

                            Dim ma As New maquina()

                            ma.codigo = RstMaq.Item("StrCodMaquina")
                            ma.nome = RstMaq.Item("StrDescricao")
                            ma.tabuleiros = RstMaq.Item("IntQtdCamadas")
                            ' A missing or unconvertible IP does not drop the row and becomes an
                            ' empty string instead.
                            Try
                                ma.ip = RstMaq.Item("StrPlaneamentoIP")
                            Catch ex As Exception
                                ma.ip = ""
                            End Try

                            lst.Add(ma)
                        Catch ex As Exception

                        End Try
                    End While
                Loop While RstMaq.NextResult()

                RstMaq.Close()

            Catch ex As Exception

            Finally
                Connection.Close()
                RstMaq = Nothing
                cmd = Nothing
                Connection = Nothing
            End Try
            ' Returns the rows gathered so far, so a connection or query failure yields an empty
            ' or partial list with no message.
            Return lst
        End Function

    End Class

#End Region

End Class

''' <summary>
''' Holds an integer id and a description, set by the constructor and editable through the two
''' properties.
''' </summary>
Public Class Lista

    Private mId As Integer
    Private mDesc As String

    Public Sub New(ByVal id As Integer, ByVal desc As String)
        mId = id
        mDesc = desc
    End Sub

    Public Property Id() As Integer
        Get
            Return mId

        End Get
        Set(ByVal value As Integer)
            mId = value
        End Set
    End Property

    Public Property Desc() As String
        Get
            Return mDesc

        End Get
        Set(ByVal value As String)
            mDesc = value
        End Set
    End Property
End Class
