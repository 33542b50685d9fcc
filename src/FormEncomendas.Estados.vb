' Fills the state lookup editor with only active states, and guards leaving the form while the
' enabled save button signals unsaved changes.
Imports Eticadata.Tables
Imports Eticadata.Movs
Imports BETRACEDLL
Imports BETRACEDLL.Class_BaseDados
Imports DevExpress.XtraGrid.Columns

Partial Public Class FormEncomendas
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub CarregarEstados()
        glueEstados.Properties.DataSource = Class_ERP.Estado.GetView()

        Class_RstGlobais.TratarGlue(glueEstados, "Descrição", "Código", New Dictionary(Of String, String) From {{"Código", "Código"}, {"Descrição", "Descrição"}, {"Inativo", "Inativo"}})
        ' Inactive states stay in the data source but are hidden from selection by this filter.
        gluevEstados.ActiveFilterString = "Inativo = False"
    End Sub
    Private Function validaDadosPorGravar() As Boolean
        Dim bOK As Boolean = True

        If btnGuardar.Enabled = True Then
            ' Any answer other than Yes keeps the user on the form.
            If MsgBox("Dados por gravar, deseja sair sem gravar?", vbYesNo) <> MsgBoxResult.Yes Then
                bOK = False
            End If
        End If

        Return bOK
    End Function
End Class
