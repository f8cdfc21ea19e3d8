Imports System.Data.SqlClient

''' <summary>
''' Shows a sales document (Facturas and FacturasDet) for the movement in TxtRecibeMov, read only.
''' With esProspecto the document is a quote of a prospect, whose name comes from Prospectos
''' instead of Clientes.
''' </summary>
Public Class frmSelVistafactura

    ''' <summary>
    ''' The caller sets this before ShowDialog. The FormClosed handler resets it, so a reused
    ''' instance goes back to customer names.
    ''' </summary>
    Public esProspecto As Boolean = False

    Private Sub frmSelVistafactura_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        TraerDocumento()
    End Sub

    Private Sub TraerDocumento()
        On Error GoTo L0
        ' The lines grid is cleared before anything is read, so a failed header query leaves no
        ' stale lines.
        Grid.Rows.Clear()
        Dim Sql As String = ""
        Sql = Sql & " Select F.TipoDocto, F.Estatus, F.Fecha, F.Id_Cliente, Coalesce(F.Concepto,'') As Concepto, "
        ' With esProspecto the same F.Id_Cliente value is looked up as a prospect id. Coalesce
        ' yields "" when there is no match, so the box then shows only the id and " - ".
        If esProspecto Then
            Sql = Sql & " Coalesce((Select Nombre From Prospectos P Where P.Id_Prospecto = F.Id_Cliente),'') As Nombre "
        Else
            Sql = Sql & " Coalesce((Select Nombre From Clientes C Where C.Id_Cliente = F.Id_Cliente),'') As Nombre "
        End If
        Sql = Sql & " From Facturas F Where F.Movimiento = @Movimiento "
        Dim cmd As New SqlCommand(Sql, Glb_cnnServer)
        cmd.Parameters.AddWithValue("@Movimiento", Trim(TxtRecibeMov.Text))
        Dim Dr As SqlDataReader = cmd.ExecuteReader
        ' Only the first header row is used. If the movement is not found, the header boxes keep
        ' their current contents, and the lines query still runs.
        If Dr.Read Then
            txtTipoDocto.Text = Trim(Dr("TipoDocto"))
            txtEstatus.Text = Trim(Dr("Estatus"))
            ' The date is shown as day/month/year, e.g. "05/03/2024".
            txtFecha.Text = Format(Dr("Fecha"), "dd/MM/yyyy")
            txtCliente.Text = Trim(Dr("Id_Cliente")) & " - " & Trim(Dr("Nombre"))
            txtConcepto.Text = Trim(Dr("Concepto"))
        End If
        Dr.Close()

        Sql = ""
        Sql = Sql & " Select D.Articulo, Coalesce(A.Nombre,'') As Nombre, D.Cantidad, D.Precio, Coalesce(D.PorcDescuento,0) As PorcDescuento, D.Importe "
        ' The Left Join keeps lines whose article has no catalogue row; their name shows as "".
        ' The join also matches on company, so the same article code in another company is not
        ' used.
        Sql = Sql & " From FacturasDet D Left Join Articulos A On D.Articulo = A.Articulo And D.Id_Empresa = A.Id_Empresa "
        ' Renglon keeps the lines in the order they were captured.
        Sql = Sql & " Where D.Movimiento = @Movimiento Order By D.Renglon "
        cmd = New SqlCommand(Sql, Glb_cnnServer)
        cmd.Parameters.AddWithValue("@Movimiento", Trim(TxtRecibeMov.Text))
        Dr = cmd.ExecuteReader
        Dim dTotal As Decimal = 0
        While Dr.Read
            Grid.Rows.Add(Trim(Dr("Articulo")), Trim(Dr("Nombre")), FormatNumber(Dr("Cantidad"), 2), FormatNumber(Dr("Precio"), 2), FormatNumber(Dr("PorcDescuento"), 2), FormatNumber(Dr("Importe"), 2))
            ' The total is the sum of the lines' Importe, not a value read from the header; e.g.
            ' lines of 100.00 and 50.50 give 150.50.
            dTotal += CDec(Dr("Importe"))
        End While
        Dr.Close()
        txtTotal.Text = FormatNumber(dTotal, 2)
        Exit Sub
L0:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "Error (TraerDocumento)")
    End Sub

    Private Sub cmdSalir_Click(sender As Object, e As EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

    Private Sub frmSelVistafactura_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' Resetting the flag on close makes the default (customer names) apply the next time the
        ' instance is shown.
        esProspecto = False
    End Sub

End Class
