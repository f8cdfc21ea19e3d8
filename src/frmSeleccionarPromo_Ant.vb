' Lets the user pick an active promotion for a branch and article whose minimum quantity fits a
' typed quantity, then hands the chosen key back through Glb_sClavePromocion. Loading fills the
' main grid from the filter boxes. Clicking a row stores its id and key and fills the detail grid
' with the articles that promotion gives. Accept writes the stored key and Cancel writes an empty
' one before closing.
Imports System.Data.SqlClient

Public Class frmSeleccionarPromo_Ant

    Dim AccionPromo As Integer
    ''' <summary>
    ''' Key of the last clicked promotion row. It is empty until a row is clicked, so accepting
    ''' without a click returns an empty key.
    ''' </summary>
    Dim sClave As String
    ''' <summary>
    ''' Id of the last clicked promotion, read by EstableceSql(2) when building the detail query.
    ''' </summary>
    Dim iId_Promo As Integer
    Shared iChange As Integer

    Private Sub frmAbc_CPostales_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        FormateaGrid()
        RellenaGrid()
        iChange = 0
        sClave = ""

    End Sub

    Private Sub frmAbc_CPostales_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.SizeChanged

        On Error Resume Next
        ' The tab fills the form height left over by the action frame, and the grid sits inside
        ' it. For example, a form height of 600 and a frame height of 100 give a tab of 460 and a
        ' grid of 400.
        SSTab.Height = Me.Height - FrameAcciones.Height - 40
        Grid.Height = SSTab.Height - 60

    End Sub

    Private Sub FormateaGrid()
        Grid.DefaultCellStyle.Font = New Font("Arial", 8.25, FontStyle.Regular)
    End Sub

    Private Sub cmdRefrescar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        RellenaGrid()

    End Sub

    Private Sub CmdCancela_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdCancela.Click
        ' An empty key is written back whether or not a row was chosen, so a cancelled selection
        ' is not applied.
        Glb_sClavePromocion = ""
        Me.Close()
    End Sub

    Private Sub CmdAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdAceptar.Click
        Glb_sClavePromocion = sClave
        Me.Close()
    End Sub

    ''' <summary>
    ''' Runs query 1 with the company, the trimmed branch and article boxes as parameters, then adds
    ''' one row per promotion. The window title shows how many rows were found, including zero.
    ''' </summary>
    Private Sub RellenaGrid()
        Dim iCont As Integer
        Dim sSQL As String

        sSQL = EstableceSql(1)
        Dim Cmd As New SqlCommand(sSQL, Glb_cnnServer())
        Cmd.Parameters.AddWithValue("@Id_Empresa", Glb_Id_Empresa & "")
        Cmd.Parameters.AddWithValue("@Id_Sucursal", Trim(txtSucursal.Text))
        Cmd.Parameters.AddWithValue("@Articulo", Trim(txtArticulo.Text))
        Dim rdr As SqlDataReader = Cmd.ExecuteReader

        Cursor = Cursors.WaitCursor
        Grid.Rows.Clear()
        If (rdr.HasRows) Then
            While rdr.Read()
                Grid.Rows.Add(rdr.Item("Id_Promo"),
                Trim(rdr.Item("Clave")),
                Trim(rdr.Item("Tipo")),
                Pub_Muestra_Fecha(rdr.Item("De"), 0),
                Pub_Muestra_Fecha(rdr.Item("A"), 0))
                iCont += 1
            End While
        End If

        Me.Text = My.Application.Info.ProductName & " ( " & iCont & " Combos Encontrados)"
        Cursor = Cursors.Default
        rdr.Close()
        rdr = Nothing

    End Sub

    ''' <summary>
    ''' Lists the articles of the promotion stored in iId_Promo. The window title then shows the
    ''' detail row count instead of the main grid count.
    ''' </summary>
    Private Sub RellenaGridDet()
        Dim iCont As Integer
        Dim sSQL As String

        sSQL = EstableceSql(2)
        Dim Cmd As New SqlCommand(sSQL, Glb_cnnServer())
        Cmd.Parameters.AddWithValue("@Id_Empresa", Glb_Id_Empresa & "")
        Dim rdr As SqlDataReader = Cmd.ExecuteReader

        Cursor = Cursors.WaitCursor
        GridDet.Rows.Clear()
        If (rdr.HasRows) Then
            While rdr.Read()
                GridDet.Rows.Add(rdr.Item("Articulo"),
                Trim(rdr.Item("Nombre")),
                rdr.Item("Cantidad"))
                iCont += 1
            End While
        End If

        Me.Text = My.Application.Info.ProductName & " ( " & iCont & " Combos Encontrados)"
        Cursor = Cursors.Default
        rdr.Close()
        rdr = Nothing

    End Sub


    ''' <summary>
    ''' Option 1 builds the filtered promotion list. Any other value builds the detail query for
    ''' iId_Promo.
    ''' </summary>
    Private Function EstableceSql(Optional Opt As Integer = 1) As String

        Dim sSelect As String = ""

        If Opt = 1 Then
            sSelect = sSelect & " Select P.Id_Promo,P.Tipo ,P.Clave,P.De,P.A "
            sSelect = sSelect & " From Promociones  P  "
            sSelect = sSelect & " where P.Id_Empresa =@Id_Empresa "
            sSelect = sSelect & " and P.Id_Sucursal =@Id_Sucursal"
            sSelect = sSelect & " And P.Articulo =@Articulo"
            ' The quantity box is converted to a number and written with the invariant culture, so
            ' the SQL always uses a period as the decimal separator. Only promotions whose
            ' Cantidad is at or below that number match.
            sSelect = sSelect & " And P.Estatus ='Activo' and P.Cantidad<=" & CDbl(txtCantidad.Text).ToString(System.Globalization.CultureInfo.InvariantCulture)
            sSelect = sSelect & " Order By P.Id_Promo "
        Else
            ' A SENCILLA promotion reads its single article and quantity from its own row. A COMBO
            ' promotion reads its articles from Promociones_Tipos_det, matched by Clave. UNION
            ' merges the two result sets and drops duplicate rows.
            sSelect = sSelect & " Select  P.Promo_Art Articulo,A.Nombre,P.Promo_Cant As Cantidad "
            sSelect = sSelect & " From Promociones  P "
            sSelect = sSelect & " inner Join Articulos A on P.Id_Empresa=A.Id_Empresa And P.Promo_Art = A.Articulo "
            sSelect = sSelect & " where P.Id_Empresa =@Id_Empresa "
            sSelect = sSelect & " And P.Tipo ='SENCILLA'"
            sSelect = sSelect & " And P.Id_Promo = " & iId_Promo
            sSelect = sSelect & " UNION "
            sSelect = sSelect & " Select PD.Articulo,A.Nombre,PD.Cantidad "
            sSelect = sSelect & " From Promociones  P "
            sSelect = sSelect & " inner Join Promociones_Tipos_det PD on P.Clave =PD.Clave "
            sSelect = sSelect & " inner Join Articulos A on PD.Id_Empresa=A.Id_Empresa And PD.Articulo = A.Articulo "
            sSelect = sSelect & " where P.Id_Empresa =@Id_Empresa "
            sSelect = sSelect & " And P.Tipo ='COMBO'"
            sSelect = sSelect & " And P.Id_Promo = " & iId_Promo
        End If

        EstableceSql = sSelect

    End Function

    Private Sub Grid_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid.CellClick
        ' Reads the id and key of the current row, shows the key, and reloads the detail grid. The
        ' row-count check prevents reading CurrentCell when the grid is empty.
        If Grid.Rows.Count > 0 Then
            iId_Promo = CInt(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("Col_Id_Promo").Value)
            sClave = CStr(Grid.Rows(Grid.CurrentCell.RowIndex).Cells("Col_Clave").Value)
            lblClavePromocion.Text = sClave
            RellenaGridDet()
        End If
    End Sub
End Class
