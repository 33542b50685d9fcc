' Works out a sample's production state from three missing-date flags and styles its buttons and
' labels to match. GetEstado turns the flags into a state code from 1 to 4. The two styling
' methods give a control a fixed size and a background colour for that code, using the same colour
' for each state. A code outside 1 to 4, including the default 0, gets LightCyan.
Imports System.Data.SqlClient
Imports BeTrace.Producao
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraPrinting.Viewer
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Drawing.Imaging

Partial Public Class FormProdAmostras
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns the state of the sample: 1 - production not started; 2 - production not finished; 3 - not delivered; 4 - delivered.
    ''' </summary>
    Private Function GetEstado(inicioProNull As Boolean, fimProNull As Boolean, amostraEntregueNull As Boolean) As Integer

        ' The first missing milestone decides the state. For example, a start date with no end
        ' date returns 2, whatever the delivery flag says.
        If inicioProNull Then
            Return 1
        ElseIf fimProNull Then
            Return 2
        ElseIf amostraEntregueNull Then
            Return 3
        Else
            Return 4
        End If

    End Function

    ''' <summary>
    ''' As amostras em produção têm um determinado tamanho.
    ''' </summary>
    Private Sub DefineAspetoBotao(ByRef btn As Button, Optional estado As Integer = 0)
        btn.Width = 160
        btn.Height = 60
        ' These colours must stay in step with the label colours in DefineAspetoPictureBtn.
        Select Case estado
            Case 1
                btn.BackColor = Color.LightCoral
            Case 2
                btn.BackColor = Color.LightYellow
            Case 3
                btn.BackColor = Color.LightGreen
            Case 4
                btn.BackColor = Color.LightBlue
            Case Else
                btn.BackColor = Color.LightCyan
        End Select
    End Sub

    Private Sub DefineAspetoPictureBtn(ByRef lbl As Label, Optional estado As Integer = 0)
        lbl.Height = 40
        lbl.Width = 150
        ' The label is placed at the left edge, 90 units down inside its parent.
        lbl.Location = New Point(0, 90)
        lbl.TextAlign = ContentAlignment.MiddleCenter
        lbl.BorderStyle = BorderStyle.FixedSingle
        lbl.Font = New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))

        Select Case estado
            Case 1
                lbl.BackColor = Color.LightCoral
            Case 2
                lbl.BackColor = Color.LightYellow
            Case 3
                lbl.BackColor = Color.LightGreen
            Case 4
                lbl.BackColor = Color.LightBlue
            Case Else
                lbl.BackColor = Color.LightCyan
        End Select

    End Sub

End Class
