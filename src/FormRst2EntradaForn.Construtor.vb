' Builds the form, releases its designer components when disposed, and keeps per-form state: an
' integer counter, a Boolean flag, two integers starting at 1, and a list of Linha objects.
Imports BETRACEDLL
Imports Eticadata.Tables
Imports Eticadata.Movs
Imports System.Data.OleDb
Imports DevExpress.XtraEditors
Imports Eticadata.EtiVersions
Imports System.IO.Ports
Imports System.ComponentModel
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports Eticadata.Generics

Partial Public Class FormRst2EntradaForn
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base Dispose run even if disposing the components throws.
        Try
            ' Components are released only on explicit disposal and only when the designer created
            ' a container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer

    Dim SSCC_por_Integrar As Integer = 0
    Dim CliCertificado As Boolean = False
    Private QtdEtiq As Integer = 1
    Private EtiquetaNumero As Integer = 1

    ''' <summary>
    ''' Created with the field, so the list is empty but never Nothing once the constructor runs.
    ''' </summary>
    Private myLinhas As New List(Of Linha)()

End Class
