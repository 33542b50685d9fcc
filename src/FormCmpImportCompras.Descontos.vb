Imports BeTrace
Imports System.Data.OleDb
Imports GenericsNET20


Partial Public Class FormCmpImportCompras
    Inherits System.Windows.Forms.Form


    Private Sub ValidaDescontoCab()

        Try

            Dim vlDesc As Decimal = 0

            ' Without a comma, dots become commas, so under a comma-decimal culture either separator parses the
            ' same: "12.5" and "12,5" both show 12,50. With a comma, dots are group separators and are dropped.
            Dim str1 As String = txtDescontoDoc.Text
            If str1.Contains(",") Then str1 = str1.Replace(".", "") Else str1 = str1.Replace(".", ",")

            vlDesc = CDec(CDbl(str1))

            txtDescontoDoc.Text = FormatNumber(vlDesc, 2)

        Catch ex As Exception
            ' Empty or non-numeric input lands here and the field shows 0,00.
            txtDescontoDoc.Text = FormatNumber(0, 2)

        End Try

    End Sub

    Private Sub ValidaDescontoFinanceiro()

        Try

            Dim vlDesc As Decimal = 0

            ' Same separator rule as the document discount.
            Dim str1 As String = txtDescontoFinanceiro.Text
            If str1.Contains(",") Then str1 = str1.Replace(".", "") Else str1 = str1.Replace(".", ",")

            vlDesc = CDec(CDbl(str1))

            txtDescontoFinanceiro.Text = FormatNumber(vlDesc, 2)

        Catch ex As Exception
            txtDescontoFinanceiro.Text = FormatNumber(0, 2)

        End Try

    End Sub

End Class
