' Loads planning data from SQL Server and links a planned fabrication order to the production run
' now open on its machine. Each nested type's loader opens its own connection from
' Class_RstGlobais.conexao, runs one query, maps each readable row into a new instance and returns
' the list. A row that fails conversion is skipped silently. A connection or query failure shows a
' message box and returns whatever was collected, so callers may get an empty or partial list. The
' two form handlers act on the currently selected document and drawing: one associates the order
' with production, the other fills the pieces-per-hour box from history.
Imports System.Data.SqlClient
Imports BETRACEDLL
Partial Public Class FormRst3Planeamento
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' One planned fabrication order on a machine. getOrdens reads none of the instance's own
    ''' fields, so a caller needs an instance only to call it.
    ''' </summary>
    Public Class ordemFabrico
        ''' <summary>
        ''' Backing field for pausa. getOrdens sets it directly while loading a row.
        ''' </summary>
        Private bitPausa As Boolean

        Public Property numero() As String
        Public Property desenho() As String
        Public Property referencia() As String
        Public Property inicio() As DateTime
        Public Property fim() As DateTime
        Public Property qtdPrevista() As Integer
        Public Property qtdPecasHora() As Integer
        Public Property ordem() As Integer
        Public Property iniciado() As Boolean
        ''' <summary>
        ''' True when the view returned a non-null pause start for the order, false otherwise.
        ''' </summary>
        Public Property pausa() As Boolean
            Get
                Return bitPausa
            End Get
            Set(value As Boolean)
                bitPausa = value
            End Set
        End Property

        ''' <summary>
        ''' Returns the machine's orders whose bitEliminado is NULL, sorted by intOrdem, so list
        ''' position follows planning sequence. The Do...Loop While NextResult drains every result
        ''' set the reader returns.
        ''' </summary>
        Function getOrdens(ByVal maquina As String) As List(Of ordemFabrico)
            Dim ordens As List(Of ordemFabrico) = New List(Of ordemFabrico)

            Dim sqlConnection1 As SqlConnection = New SqlConnection(Class_RstGlobais.conexao)
            Dim sqlComm As SqlCommand = New SqlCommand()
            Dim reader As SqlDataReader
            Try

                sqlConnection1.Open()
                Dim comm As String
                sqlComm.Connection = sqlConnection1
                sqlComm.CommandText = "SELECT strNumero, strCodDesenho, strRefCliente, dtmInicio, dtmFim, fltQtdPrevista, fltPecasHora, intOrdem, bitIniciado, dtmInicioPausa FROM View_PLN_ListaPlaneamentoMaquina WHERE strCodMaquina = @maquina AND bitEliminado IS NULL ORDER BY intOrdem"
                sqlComm.Parameters.AddWithValue("@maquina", maquina)
                reader = sqlComm.ExecuteReader()
                Do
                    While reader.Read()
                        Try
                            Dim ordFab As ordemFabrico = New ordemFabrico()
                            ' Each assignment converts the column's object value implicitly. A
                            ' DBNull in any of these columns throws, and the outer row Catch drops
                            ' the whole order without a message.
                            ordFab.numero = reader("strNumero")
                            ordFab.desenho = reader("strCodDesenho")
                            ordFab.referencia = reader("strRefCliente")
                            ordFab.inicio = reader("dtmInicio")
                            ordFab.fim = reader("dtmFim")
                            ' fltQtdPrevista and fltPecasHora are stored in Integer properties, so
                            ' fractions round to the nearest even on ties: 12.5 becomes 12 and
                            ' 13.5 becomes 14.
                            ordFab.qtdPrevista = reader("fltQtdPrevista")
                            ordFab.qtdPecasHora = reader("fltPecasHora")
                            ordFab.ordem = reader("intOrdem")
                            ' A NULL bitIniciado fails conversion and is read as not started,
                            ' instead of dropping the row.
                            Try
                                ordFab.iniciado = reader("bitIniciado")
                            Catch ex As Exception
                                ordFab.iniciado = False
                            End Try
                            Try
                                ' The value is only a probe: a date means the order is paused,
                                ' while a DBNull makes the conversion throw, which is taken as not
                                ' paused.
                                Dim inicioPausa As DateTime = reader("dtmInicioPausa")
                                ordFab.bitPausa = True
                            Catch ex As Exception
                                ordFab.bitPausa = False
                            End Try
                            ordens.Add(ordFab)
                        Catch ex As Exception

                        End Try

                    End While
                Loop While reader.NextResult()
                reader.Close()

            Catch ex As Exception
                ' After an error the method still returns the list, holding the rows read before
                ' the failure or nothing.
                MsgBox("Erro ao carregar ordens de fabrico." & vbNewLine & "ERRO: " & ex.Message, MsgBoxStyle.OkOnly, "BE TRACE")
            Finally
                ' Runs on every path, including when Open itself failed.
                sqlConnection1.Close()
                reader = Nothing
                sqlComm = Nothing
                sqlConnection1 = Nothing
            End Try
            Return ordens
        End Function
    End Class
    ''' <summary>
    ''' A production machine with its code, description, layer count and planning IP.
    ''' </summary>
    Public Class maquina
        Public Property codigo() As String
        Public Property nome() As String
        Public Property tabuleiros() As Integer

        Public Property ip() As String

        ''' <summary>
        ''' Lists only machines with intTipoMaquina = 1 and BitManutencao = 0, ordered by code.
        ''' </summary>
        Public Function getMaquinas() As List(Of maquina)
            Dim maquinas As List(Of maquina) = New List(Of maquina)
            Dim sqlConnection1 As SqlConnection = New SqlConnection(Class_RstGlobais.conexao)
            Dim sqlComm As SqlCommand = New SqlCommand()
            Dim reader As SqlDataReader
            Dim comando As String = ""
            Try
                sqlConnection1.Open()
                sqlComm.Connection = sqlConnection1
                sqlComm.CommandText = "SELECT StrCodMaquina,StrDescricao,IntQtdCamadas,StrPlaneamentoIP FROM T07_Maquinas WHERE intTipoMaquina = 1 AND BitManutencao = 0 ORDER BY StrCodMaquina"

                reader = sqlComm.ExecuteReader()

                Do
                    While reader.Read()
                        Try
                            Dim mquina As maquina = New maquina()
                            mquina.codigo = reader("StrCodMaquina")
                            mquina.nome = reader("StrDescricao")
                            mquina.tabuleiros = reader("IntQtdCamadas")
                            ' A NULL planning IP becomes an empty string so the machine is still
                            ' listed. A NULL code, description or layer count drops the machine.
                            Try
                                mquina.ip = reader("StrPlaneamentoIP")
                            Catch ex As Exception
                                mquina.ip = ""
                            End Try
                            maquinas.Add(mquina)
                        Catch ex As Exception

                        End Try
                    End While
                Loop While reader.NextResult()
                reader.Close()
            Catch ex As Exception
                MsgBox("Erro ao carregar máquinas." & vbNewLine & "ERRO: " & ex.Message, MsgBoxStyle.OkOnly, "BE TRACE")
            Finally
                sqlConnection1.Close()
                reader = Nothing
                sqlComm = Nothing
                sqlConnection1 = Nothing
            End Try
            Return maquinas
        End Function
    End Class

    ''' <summary>
    ''' An active company (bitAtivo = 1) with its code and description.
    ''' </summary>
    Public Class empresa
        Public Property codigo() As String
        Public Property nome() As String

        ''' <summary>
        ''' The query has no ORDER BY, so the list keeps whatever order the server returns. The
        ''' local list is named zonas but holds empresa items.
        ''' </summary>
        Public Function getEmpresas() As List(Of empresa)
            Dim zonas As List(Of empresa) = New List(Of empresa)
            Dim sqlConnection1 As SqlConnection = New SqlConnection(Class_RstGlobais.conexao)
            Dim sqlComm As SqlCommand = New SqlCommand()
            Dim reader As SqlDataReader
            Dim comando As String = ""
            Try
                sqlConnection1.Open()
                sqlComm.Connection = sqlConnection1
                sqlComm.CommandText = "SELECT StrCharEmp, StrDescricao FROM T14_Empresa WHERE bitAtivo = 1"
                reader = sqlComm.ExecuteReader()

                Do
                    While reader.Read()
                        Try
                            Dim zona As empresa = New empresa()
                            zona.codigo = reader("StrCharEmp")
                            zona.nome = reader("StrDescricao")
                            zonas.Add(zona)
                        Catch ex As Exception

                        End Try
                    End While
                Loop While reader.NextResult()
                reader.Close()
            Catch ex As Exception
                MsgBox("Erro ao carregar empresas." & vbNewLine & "ERRO: " & ex.Message, MsgBoxStyle.OkOnly, "BE TRACE")
            Finally
                sqlConnection1.Close()
                reader = Nothing
                sqlComm = Nothing
                sqlConnection1 = Nothing
            End Try
            Return zonas
        End Function

    End Class

    ''' <summary>
    ''' A document type available for selection.
    ''' </summary>
    Public Class documento
        Public Property codigo() As String
        Public Property nome() As String

        ''' <summary>
        ''' Builds the list in memory without a database call: one entry, code "OF".
        ''' </summary>
        Public Function getDocumentos() As List(Of documento)
            Dim documentos As List(Of documento) = New List(Of documento)
            Dim doc As New documento
            doc.codigo = "OF"
            doc.nome = "Ordem Fabrico"
            documentos.Add(doc)

            Return documentos
        End Function

    End Class
    ''' <summary>
    ''' A customer from View_ListaClientes.
    ''' </summary>
    Public Class cliente
        Public Property codigo() As String
        Public Property nome() As String

        Public Function getClientes() As List(Of cliente)
            Dim clientes As List(Of cliente) = New List(Of cliente)

            Dim sqlConnection1 As SqlConnection = New SqlConnection(Class_RstGlobais.conexao)
            Dim sqlComm As SqlCommand = New SqlCommand()
            Dim reader As SqlDataReader
            Dim comando As String = ""
            Try
                sqlConnection1.Open()
                sqlComm.Connection = sqlConnection1
                sqlComm.CommandText = "SELECT intCodigo, strNome FROM View_ListaClientes"
                reader = sqlComm.ExecuteReader()

                Do
                    While reader.Read()
                        Try
                            Dim cliente As cliente = New cliente()
                            ' intCodigo is converted to text for the String property, so 42
                            ' becomes "42".
                            cliente.codigo = reader("intCodigo")
                            cliente.nome = reader("strNome")
                            clientes.Add(cliente)
                        Catch ex As Exception

                        End Try
                    End While
                Loop While reader.NextResult()
                reader.Close()
            Catch ex As Exception
                MsgBox("Erro ao carregar clientes." & vbNewLine & "ERRO: " & ex.Message, MsgBoxStyle.OkOnly, "BE TRACE")
            Finally
                sqlConnection1.Close()
                reader = Nothing
                sqlComm = Nothing
                sqlConnection1 = Nothing
            End Try
            Return clientes
        End Function

    End Class
    ''' <summary>
    ''' One process layer of a drawing's version, with its order number and display colour.
    ''' </summary>
    Public Class camada
        Public Property nome() As String
        Public Property ordem() As Integer
        Public Property cor() As String

        ''' <summary>
        ''' Resolves the drawing to a version id through FormRst3Planeamento.getVersaoEncomendada,
        ''' then lists that version's processes whose BitEliminado is NULL. The query has no ORDER
        ''' BY; ordem carries IntNumOrdem so callers can sort.
        ''' </summary>
        Public Function getCamadas(ByVal desenho As String) As List(Of camada)
            Dim camadas As List(Of camada) = New List(Of camada)
            Dim versao As Integer = FormRst3Planeamento.getVersaoEncomendada(desenho)
            Dim sqlConnection1 As SqlConnection = New SqlConnection(Class_RstGlobais.conexao)
            Dim sqlComm As SqlCommand = New SqlCommand()
            Dim reader As SqlDataReader
            Try

                sqlConnection1.Open()
                sqlComm.Connection = sqlConnection1
                ' The integer version is appended directly to the command text, so no parameter is
                ' bound here.
                sqlComm.CommandText = "SELECT [IntIdProcesso],[StrCamada],[IntNumOrdem],[StrWebCode],[IntTpRegua] FROM [View_ListaProcessosVersoes] WHERE [BitEliminado] IS NULL AND [IntIdVersao] = " & versao

                reader = sqlComm.ExecuteReader()

                Do
                    While reader.Read()
                        Try
                            Dim camada As camada = New camada()
                            camada.nome = reader("StrCamada")
                            camada.ordem = reader("IntNumOrdem")
                            Try
                                camada.cor = reader("StrWebCode")
                            Catch ex As Exception
                                ' A NULL StrWebCode falls back to the fixed light grey "#E6E6E6"
                                ' instead of dropping the layer.
                                camada.cor = "#E6E6E6"
                            End Try
                            camadas.Add(camada)
                        Catch ex As Exception

                        End Try

                    End While
                Loop While reader.NextResult()
                reader.Close()

            Catch ex As Exception
                MsgBox("Erro ao carregar camadas." & vbNewLine & "ERRO: " & ex.Message, MsgBoxStyle.OkOnly, "BE TRACE")
            Finally
                sqlConnection1.Close()
                reader = Nothing
                sqlComm = Nothing
                sqlConnection1 = Nothing
            End Try
            Return camadas
        End Function

    End Class

    ''' <summary>
    ''' Marks the loaded order as started and links it to the production movement open on the
    ''' selected machine, after several guards. An empty lblHash means no document is loaded.
    ''' </summary>
    Private Sub tsbAssociarProd_Click(sender As Object, e As EventArgs) Handles tsbAssociarProd.Click
        If lblHash.Text = "" Then
            MsgBox("Selecione o documento.")
            Exit Sub
        End If
        Dim ano As String = ""
        Dim empresa As String = ""
        Dim doc As String = ""
        Dim num As Integer

        ' Resolves year, company and document codes from the combo boxes. A lookup failure is
        ' swallowed, which leaves the empty defaults for the stamp queries.
        Try
            ano = cbAno.Text
            empresa = findCodigoEmpresa(cbEmpresa.Text)
            doc = findCodigoDocumento(cbDocumento.Text)
            Dim codCliente As String = cbCliente.Text
        Catch ex As Exception

        End Try
        Try
            ' The number box is converted implicitly: "12" passes, while text such as "12a" throws
            ' and aborts with a message.
            num = txtNumero.Text
        Catch ex As Exception
            MsgBox("Número de documento inválido.", MsgBoxStyle.OkOnly, "BE TRACE")
            Exit Sub
        End Try
        ' Concurrency check: the header and line stamps are read again and compared with those
        ' kept at load time. Any difference refuses the save and reloads the planning by passing
        ' the last two characters of lblMaquina.
        If ArraysEqual(updateStampCab, getStampCab(ano, empresa, doc, num)) = False OrElse ArraysEqual(updateStampLin, getStampLin(ano, empresa, doc, num)) = False Then
            MsgBox("Alterações efetuados ao documento por outro utilizador. Impossivel gravar o documento, por favor volte a carregar o documento.", vbOKOnly & vbExclamation)
            If lblMaquina.Text <> "" Then
                carregaPlaneamentoMaquina(Strings.Right(lblMaquina.Text, 2))
            End If
        Else
            Dim sqlConnection1 As SqlConnection = New SqlConnection(Class_RstGlobais.conexao)
            Dim sqlComm As SqlCommand = New SqlCommand()
            Dim reader As SqlDataReader
            Dim comando As String = ""
            Dim idProducao As Integer = 0
            Dim codDesenho As String = String.Empty
            Try
                sqlConnection1.Open()
                sqlComm.Connection = sqlConnection1
                ' Reads only the first open movement (BitConcluida IS NULL) for the machine. With
                ' no row, Read returns False and reading IntId throws. That exception is
                ' swallowed, leaving codDesenho empty for the check below.
                sqlComm.CommandText = "SELECT IntId, StrCodDesenho FROM M04_MovimentosMaquina WHERE StrCodMaquina = @codMaquina AND BitConcluida IS NULL"
                sqlComm.Parameters.AddWithValue("@codMaquina", findCodigoMaquina(cbMaquina.Text))

                reader = sqlComm.ExecuteReader()
                reader.Read()
                idProducao = reader("IntId")
                codDesenho = reader("StrCodDesenho")
                reader.Close()
            Catch ex As Exception

            Finally
                sqlConnection1.Close()
            End Try
            ' Also reached when the lookup query failed, because every error there is swallowed.
            If codDesenho = "" Then
                MsgBox("Nenhum desenho em produção.")
                Exit Sub
            End If
            ' Exact, case-sensitive text comparison between the drawing in production and the
            ' drawing selected in cbDesenhos.
            If codDesenho <> cbDesenhos.Text Then
                MsgBox("Desenho em produção diferente do planeado." & vbNewLine & "Desenho planeado: " & cbDesenhos.Text & vbNewLine & "Desenho em produção: " & codDesenho & vbNewLine & "Impossivel associar.")
                Exit Sub
            End If
            ' The user must confirm, because the link written below is not undone anywhere in this
            ' handler.
            If MsgBox("Deseja realmente associar o documento " & txtStrNumero.Text & " à produção em vigor na " & cbMaquina.Text & "?" & vbNewLine & "Esta ação é irreversível." & vbNewLine & "Desenho em produção: " & codDesenho, MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then

                Dim _Concluido As Boolean = False
                Try
                    sqlConnection1.Open()
                    sqlComm.Connection = sqlConnection1
                    ' Reuses the connection and command closed by the earlier Finally. Sets the
                    ' started flag, a server-side start time and the movement id on the header
                    ' matching the hash. The concatenated idProducao is the value read from the
                    ' open movement above.
                    sqlComm.CommandText = "UPDATE M01_PLN_OrdensFabrico_Cab SET bitIniciado = 1, dtmDataInicio = GETDATE() , intIdMovimentoProd = " & idProducao & " WHERE strHash = @hash"
                    ' The command still holds @codMaquina from the lookup, so the parameters are
                    ' cleared before @hash is bound.
                    sqlComm.Parameters.Clear()
                    sqlComm.Parameters.AddWithValue("@hash", lblHash.Text)

                    sqlComm.ExecuteNonQuery()
                    _Concluido = True
                Catch ex As Exception
                    MsgBox("Erro ao associar documento." & vbNewLine & "ERRO: " & ex.Message, vbOKOnly & vbCritical)
                    _Concluido = False
                Finally
                    sqlConnection1.Close()
                    sqlComm = Nothing
                    sqlConnection1 = Nothing
                End Try

                ' The form is reset and the planning reloaded only after the update succeeds; on
                ' failure the document stays on screen.
                If _Concluido Then
                    novoDocumento()
                    If lblMaquina.Text <> "" Then
                        carregaPlaneamentoMaquina(Strings.Right(lblMaquina.Text, 2))
                    End If
                End If

            Else
                ' When the user answers No, nothing is written and only the local references are
                ' released.
                sqlComm = Nothing
                sqlConnection1 = Nothing
            End If
        End If

    End Sub

    ''' <summary>
    ''' Fills the pieces-per-hour box with the drawing's most recent hourly average, taken from the
    ''' row with the highest idMovimento.
    ''' </summary>
    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        Dim sqlConnection As SqlConnection = New SqlConnection(Class_RstGlobais.conexao)
        Dim sqlComm As SqlCommand = New SqlCommand()
        Dim reader As SqlDataReader
        Dim resultado As Integer = -1
        Try

            sqlConnection.Open()
            Dim comm As String
            sqlComm.Connection = sqlConnection
            sqlComm.CommandText = "SELECT TOP 1 [mediaHora] FROM [View_MovimentoProducao_Media] WHERE desenho = @desenho ORDER BY idMovimento DESC"
            sqlComm.Parameters.AddWithValue("@desenho", cbDesenhos.Text)
            reader = sqlComm.ExecuteReader()
            reader.Read()
            ' When there are no rows, Read returns False and reading the column throws. When the
            ' average is NULL, the conversion throws. Both cases become 0 here, and a fractional
            ' average is rounded, for example 37.6 to 38.
            Try
                resultado = CType(reader("mediaHora"), Integer)
            Catch ex As Exception
                resultado = 0
            End Try
            reader.Close()

        Catch ex As Exception
            MsgBox("Erro ao calcular média anterior." & vbNewLine & "ERRO: " & ex.Message, MsgBoxStyle.OkOnly, "BE TRACE")
            ' The Finally block still closes the connection before the handler exits.
            Exit Sub
        Finally
            sqlConnection.Close()
            reader = Nothing
            sqlComm = Nothing
            sqlConnection = Nothing
        End Try

        ' Zero or a negative average is treated as no history, and the text box keeps its current
        ' value.
        If resultado <= 0 Then
            MsgBox("Desenho sem histórico para calculo de média anterior.", MsgBoxStyle.OkOnly, "BE TRACE")
            Exit Sub
        End If
        txtQtdPecasHoras.Text = resultado
    End Sub
End Class
