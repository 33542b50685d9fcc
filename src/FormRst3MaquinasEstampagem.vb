Imports System.Data.SqlClient

''' <summary>
''' Picks a printing machine: one button per machine of type 1 not under maintenance. The choice
''' is returned in DescMaquina as the machine code (StrCodMaquina), which the callers put in
''' their machine field and check against T07_Maquinas. It stays empty when cancelled.
''' </summary>
Public Class FormRst3MaquinasEstampagem

    Public DescMaquina As String = String.Empty

    Private Sub FormRst3MaquinasEstampagem_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        FlowLayoutPanelMaq.Controls.Clear()
        Dim con As New SqlConnection(Class_RstGlobais.conexao)
        Try
            con.Open()
            Dim command As New SqlCommand("SELECT [StrCodMaquina],[StrDescricao] FROM [T07_Maquinas] WHERE [intTipoMaquina] = 1 AND ISNULL([BitManutencao], 0) = 0 ORDER BY [StrCodMaquina]", con)
            Using reader As SqlDataReader = command.ExecuteReader
                While reader.Read
                    Dim button As New Button
                    button.Tag = reader("StrCodMaquina").ToString
                    button.Text = reader("StrDescricao").ToString
                    button.Width = 150
                    button.Height = 60
                    button.BackColor = SystemColors.Control
                    FlowLayoutPanelMaq.Controls.Add(button)
                    AddHandler button.Click, AddressOf RespondeBotoesMaquina
                End While
            End Using
        Catch ex As Exception
            MsgBox("Erro ao carregar máquinas!" & vbCrLf & "Erro: " & ex.Message, MsgBoxStyle.Critical, "Be-Trace")
        Finally
            con.Close()
        End Try
    End Sub

    Private Sub RespondeBotoesMaquina(sender As Object, e As EventArgs)
        DescMaquina = CType(sender, Button).Tag
        Me.Close()
    End Sub

    Private Sub ButtonCancelar_Click(sender As Object, e As EventArgs) Handles ButtonCancelar.Click
        Me.Close()
    End Sub

End Class
