''' <summary>
'''  Calsses dos PATH
''' </summary>
Public Class Class_RstAnexos

    ''''''''''''''''''''''''''''M1-1284''''''''''''''''''''''''''''''
    'Guardar anexos modelos de Análise de Desenvolvimento (Mold) ou documentação
    Public Shared ReadOnly path_modelos As String = BETRACEDLL.Class_RstGlobais.PathAnexosRoot & If(BETRACEDLL.Class_RstGlobais.PathAnexosRoot.EndsWith("\"), "", "\") & "MODELOS\"

    'Guardar os anexos das ordens de fabrico
    Public Shared ReadOnly path_ordem_fabrico As String = BETRACEDLL.Class_RstGlobais.PathAnexosRoot & If(BETRACEDLL.Class_RstGlobais.PathAnexosRoot.EndsWith("\"), "", "\") & "ORDENS DE FABRICO\"

    'Guardar as FT_SE dos Equipamentos
    Public Shared ReadOnly path_equipamento As String = BETRACEDLL.Class_RstGlobais.PathAnexosRoot & If(BETRACEDLL.Class_RstGlobais.PathAnexosRoot.EndsWith("\"), "", "\") & "EQUIPAMENTOS\"

End Class
