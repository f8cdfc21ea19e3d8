' Shows the prices of stock-tracked articles per price list, together with each branch's stock,
' the quantity already committed to open workshop orders and quotes, and what remains available.
' Loading the form fills the division, department and family filters. The refresh button asks for
' confirmation when no article code is given, then calls RellenaGrid. RellenaGrid takes its query
' and its parameters from EstableceSql and colours each grid row from the values read. The hidden
' raw-image column filled there is later read by the cell-click handler to open the full picture.
Option Strict Off
Option Explicit On

Imports System.Data.Sql
Imports System.Data.SqlClient
Public Class frmPreciosArticulos
    Dim iopt As Integer
    Private Sub frmPreciosArticulos_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        iopt = 0

        ' Divisions and departments are loaded first because the family list is filtered by
        ' whatever division and department are selected at that moment.
        Call Conexiones.CargaDivisiones(cboDivision,True)
        Call Conexiones.CargaDepartamentos(cboDpto, "",True)
        Call Conexiones.CargaFamilias(cboFamilia, cboDivision.SelectedValue, cboDpto.SelectedValue,TRUE)

    End Sub

    Private Sub frmPreciosArticulos_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        ' Errors are suppressed so a resize never raises; the tab takes the form height left after
        ' the action frame and a 40-pixel margin.
        On Error Resume Next
        SSTab.Height = Me.Height - FrameAcciones.Height - 40
        
    End Sub

    Private Sub CmdSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdSalir.Click
        Me.Close()
    End Sub
     
    ''' <summary>
    ''' Appends its parameters to the caller's list, so that same list must be attached to the
    ''' command that runs the returned text. The query yields one row per article, price list and
    ''' branch stock row.
    ''' </summary>
    Private Function EstableceSql(ByVal Parametros As List(Of SqlParameter)) As String

        Dim sSql As String = ""

        sSql = sSql & " SELECT a.articulo,a.nombre,coalesce(a.Imagen,'') as Imagen, "
        sSql = sSql & " Coalesce((SELECT nombre FROM alm.Divisiones Where division=A.division),'') as division , "
        sSql = sSql & " Coalesce((SELECT nombre FROM alm.Departamentos Where depto=A.depto),'') as depto , "
        sSql = sSql & " Coalesce((SELECT nombre FROM alm.Familias f Where f.division=A.Division and f.Depto= A.Depto and f.familia=A.familia),'') as familia , "
        ' Without a stock row the left join gives nulls, shown as 'Sin Registro' with zero stock.
        sSql = sSql & " Np.descripcion NombrePrecio, p.precio ,coalesce(x.id_sucursal,'Sin Registro') as id_sucursal ,coalesce(x.existencia,0) as existencia,"
        sSql = sSql & " ("
        sSql = sSql & " select  COALESCE(SUM(PEDIDA),0) from PedidosTallerdet d"
        sSql = sSql & " inner join PedidosTaller p on d.pedido=p.pedido "
        sSql = sSql & " where tipo in('COTIZACION','ACOND','TALLER') AND P.estatus ='Captura' AND d.Articulo=a.articulo"
        ' Both pending subqueries are limited to the same company and branch as the stock row;
        ' when that row is missing they compare against null and the COALESCE returns 0.
        sSql = sSql & " and p.id_empresa=X.ID_EMPRESA and p.id_sucursal =x.id_sucursal) AS PEDIDATALLER,"
        sSql = sSql & " ( select  COALESCE(SUM(d.cantidad),0) from facturasdet d"
        sSql = sSql & " inner join facturas p on d.movimiento=p.movimiento "
        sSql = sSql & " where tipodocto ='COTIZACION' AND P.estatus ='NORMAL' AND d.Articulo=a.articulo"
        sSql = sSql & " and p.id_empresa=X.ID_EMPRESA and p.id_sucursal =X.ID_SUCURSAL ) AS PEDIDACOTIZACION"
        sSql = sSql & " from VtasPreciosxArticulo  P "
        sSql = sSql & " inner join VtasListasPrecios NP on p.Id_Precio=NP.Id and P.Id_Empresa =NP.Id_Empresa  "
        sSql = sSql & " inner join alm.Articulos A on A.articulo=P.articulo"
        sSql = sSql & " left join (Select E.ID_EMPRESA, e.articulo,s.id_sucursal  ,e.existencia  from existencias E inner join Gob_Rel_DirEmpSuc S "
        sSql = sSql & " on e.id_empresa=s.id_empresa and e.tienda=s.clave "
        sSql = sSql & " where e.id_empresa = @Id_Empresa ) X on x.articulo=a.articulo  "
        ' SqlClient binds parameters by name, so adding this one in the middle of building the
        ' text causes no mismatch.
        Parametros.Add(New SqlParameter("@Id_Empresa", NetVariables.Glb_Id_Empresa.Trim))
        sSql = sSql & " where  A.Inventariable =1"
        ' An article code overrides the group filters; a filter value of "0" means no restriction
        ' on that level.
        If txtArticulo.Text.Trim.Length <= 0 Then
            If cboDivision.SelectedValue <> "0" Then
                sSql = sSql & " and A. division = @Division"
                Parametros.Add(New SqlParameter("@Division", Convert.ToString(cboDivision.SelectedValue)))
            End If
            If cboDpto.SelectedValue <> "0" Then
                sSql = sSql & " and A. depto = @Depto"
                Parametros.Add(New SqlParameter("@Depto", Convert.ToString(cboDpto.SelectedValue)))
            End If
            If cboFamilia.SelectedValue <> "0" Then
                sSql = sSql & " and  A. familia = @Familia"
                Parametros.Add(New SqlParameter("@Familia", Convert.ToString(cboFamilia.SelectedValue)))
            End If
        Else
            sSql = sSql & " and  A. ARTICULO = @Articulo"
            Parametros.Add(New SqlParameter("@Articulo", txtArticulo.Text.Trim))
        End If
        ' Sorting keeps all price lists of one article on adjacent rows.
        sSql = sSql & " order by a.articulo,p.Id_Precio "


        Return sSql
    End Function

    Private Sub cmdRefrescar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRefrescar.Click
        If txtArticulo.Text.Trim.Length <= 0 Then
            ' Only a warning; the second prompt decides whether the load goes ahead.
            MsgBox("Si no especificas el articulo a buscar la consulta puede variar en el tiempo de respuesta debido al numero de articulos registrados en la Base de Datos", MsgBoxStyle.Exclamation, "Verifica la consulta")
            
            If MsgBox("Deseas Continuar de todas maneras?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Atencion") = MsgBoxResult.Yes Then
                Call RellenaGrid()
            End If
        Else
            Call RellenaGrid()
        End If
    End Sub
    Public Sub RellenaGrid()
        ' Any failure jumps to L0, which closes the reader and restores the cursor.
        On Error GoTo L0
        Dim sSql As String
        Dim dtReader As SqlDataReader
        Dim i As Integer
        Dim Parametros As New List(Of SqlParameter)

        Dim img As Image
        Dim imgPeque As Image

        Dim PedidaCot As Double
        Dim Disponible As Double


        Me.Cursor = Cursors.WaitCursor
        sSql = EstableceSql(Parametros)

        ' Rows are cleared before the query runs, so a failed load leaves the grid empty.
        Grid.Rows.Clear()
        Barra.Value = 0
        i = 0
        Dim Comm As New SqlCommand(sSql, Conexiones.Glb_cnnServer())
        Comm.Parameters.AddRange(Parametros.ToArray())
        dtReader = Comm.ExecuteReader()

        If dtReader.HasRows Then

            Do While dtReader.Read

                ' When the conversion returns Nothing, the image cell is left empty instead of
                ' holding a thumbnail.
                img = ByteArrayToImage(dtReader("Imagen"))

                If Not IsNothing(img) Then
                    ' The picture is redrawn at 15 by 20 pixels so it fits the grid row.
                    Dim bitmap As New Bitmap(15, 20)
                    Dim graph As Graphics = Graphics.FromImage(bitmap)
                    graph.DrawImage(img, 0, 0, 15, 20)
                    graph.Dispose()
                    imgPeque = bitmap
                Else
                    imgPeque = img
                End If
                'Analizamos si hay existencia y que onda
                PedidaCot = dtReader("PedidaTaller") + dtReader("PedidaCotizacion")
                ' Example: stock 10, workshop 3 and quotes 4 give committed 7 and available 3,
                ' shown in light yellow; with quotes 9 the result is -2, shown in maroon.
                Disponible = dtReader("Existencia") - PedidaCot

                ' The last value keeps the original image bytes in the grid so the viewer can
                ' rebuild the full-size picture.
                Grid.Rows.Add(imgPeque, Trim(dtReader("articulo")), Trim(dtReader("Nombre")), Trim(dtReader("Division")), Trim(dtReader("Depto")), Trim(dtReader("Familia")), Trim(dtReader("nombrePrecio")), FormatCurrency(dtReader("Precio"), 2), Trim(dtReader("id_sucursal")), dtReader("Existencia"), PedidaCot, Disponible, dtReader("Imagen"))

                Grid.Rows(Grid.Rows.Count - 1).Cells("ColExistencia").Style.BackColor = Color.LawnGreen
                Grid.Rows(Grid.Rows.Count - 1).Cells("ColPedida").Style.BackColor = Color.Coral

                If Disponible <= 0 Then
                    Grid.Rows(Grid.Rows.Count - 1).Cells("ColDisponible").Style.BackColor = Color.Maroon
                    Grid.Rows(Grid.Rows.Count - 1).Cells("ColDisponible").Style.ForeColor = Color.White
                Else
                    Grid.Rows(Grid.Rows.Count - 1).Cells("ColDisponible").Style.BackColor = Color.LightYellow
                    Grid.Rows(Grid.Rows.Count - 1).Cells("ColDisponible").Style.ForeColor = Color.Black
                End If

                'Lo coloreamos de Rojo solo si No hay Division, Depto o Familia
                If Trim(dtReader("Division")).Length <= 0 Or Trim(dtReader("Depto")).Length <= 0 Or Trim(dtReader("Familia")).Length <= 0 Then
                    ' Red becomes the row's default colour, but the stock, committed and available
                    ' cells keep their own explicit colours.
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.Red
                End If

                i = i + 1
                Barra.Value = i
                ' The total is unknown while reading, so the maximum stays one above the value and
                ' the assignment to Value never goes out of range.
                Barra.Maximum = i + 1
            Loop
        End If
        ' Fills the bar at the end, including when no rows were returned.
        Barra.Value = Barra.Maximum
        dtReader.Close()
        dtReader = Nothing

        Me.Cursor = Cursors.Default

        Exit Sub
L0:
        ' The reader may never have been opened if the error happened before ExecuteReader.
        If Not IsNothing(dtReader) Then dtReader.Close()
        dtReader = Nothing
        Me.Cursor = Cursors.Default
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error (Error al Cargar Grid)")
    End Sub

    Private Sub BtnExporta_a_Excel_Click(sender As Object, e As EventArgs)
        Dim Msg As Integer

        ' Exports the grid exactly as displayed, including the current filtering.
        Msg = MsgBox("Deseas exportar la informacion mostrada en el Grid a Microsoft Excel", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Exportar a Excel")

        If Msg = MsgBoxResult.Yes Then
            Me.Cursor = Cursors.WaitCursor
            Call Exporta_a_Excel(Grid)
            Me.Cursor = Cursors.Default
        Else
            Exit Sub
        End If
    End Sub

    Private Sub txtArticulo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtArticulo.LostFocus
        If txtArticulo.Text.Trim.Length <= 0 Then
            TxtNombreArticulo.Text = ""
            Exit Sub
        End If
        ' Replaces the code's description with the name returned by the lookup.
        TxtNombreArticulo.Text = Conexiones.TraeArticulo(Trim(txtArticulo.Text), "")
        ' An unknown code is cleared and focus returns so the user can retype it.
        If TxtNombreArticulo.Text.Trim.ToUpper = "NO LOCALIZADO" Then
            txtArticulo.Text = ""
            txtArticulo.Focus()

            Exit Sub
        End If

        'reseteamos Grupos
        cboDivision.SelectedValue = "0"
        ' The group filters are reset because EstableceSql ignores them whenever an article code
        ' is present.
        cboDpto.SelectedValue = "0"
        cboFamilia.SelectedValue = "0"
    End Sub

    Private Sub BtnBuscarArticulo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnBuscarArticulo.Click
        On Error Resume Next
        FrmSelArtTaldedex.ShowDialog()
        ' Reads the code left in Glb_Articulo once the selection dialog closes.
        txtArticulo.Text = Glb_Articulo
        TxtNombreArticulo.Text = TraeArticulo(txtArticulo.Text, "")
        ' Reuses the lost-focus logic to validate the code and reset the group filters.
        Call txtArticulo_LostFocus(sender, e)
    End Sub

    Private Sub Grid_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles Grid.CellClick
        ' A negative column index means the row header was clicked, so only real cells are
        ' handled.
        If Grid.Rows.Count >= 1 AndAlso e.ColumnIndex >= 0 Then

            If Grid.Columns(e.ColumnIndex).Name.ToUpper = "COLIMAGEN" Then
                ' The row is taken from the current cell, and the picture is rebuilt from the
                ' stored raw bytes rather than the thumbnail.
                frmVerArticulo.pictureBox1.Image = Conexiones.ByteArrayToImage(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColStrImagen").Value)
                frmVerArticulo.ShowDialog()

            End If

        End If
    End Sub


End Class
