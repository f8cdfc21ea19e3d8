' Lets the user pick a promotion and one of its options. Loading lists the active promotions for
' the typed branch and article whose required quantity is at most the typed quantity. Clicking a
' promotion stores its id, key and type and loads its options into the detail grid, and clicking a
' detail row records the option. Accept copies the selection into the global variables and closes
' only when both key and option are non-blank, while Cancel clears those globals. Both queries run
' on the connection from Glb_cnnServer, and the detail query reads the iId_Promo set by a
' master-grid click.
Imports System.Data.SqlClient

Public Class frmSeleccionarPromo

    Private AccionPromo As Integer
    Private sClave As String
    Private sOpcion As String
    Private sTipoPromo As String

    ''' <summary>
    ''' Shared by every instance of the form and reset to zero on each load.
    ''' </summary>
    Private Shared iChange As Integer
    Private iId_Promo As Integer

    Private Sub frmAbc_CPostales_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The grid is filled before the selection fields are cleared, so a load always starts with
        ' no promotion or option chosen.
        Call FormateaGrid()
        Call RellenaGrid()
        iChange = 0
        sClave = ""
        lblOpcion.Text = ""
        lblClavePromocion.Text = ""
    End Sub

    Private Sub frmAbc_CPostales_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.SizeChanged
        On Error Resume Next
        ' Example: a 600-high form with an 80-high action frame gives a 480 tab and a 420 grid,
        ' and On Error Resume Next ignores any error these assignments raise.
        SSTab.Height = Me.Height - FrameAcciones.Height - 40
        Grid.Height = SSTab.Height - 60
    End Sub

    Private Sub FormateaGrid()
        Grid.DefaultCellStyle.Font = New Font("Arial", 8.25, FontStyle.Regular)
    End Sub

    Private Sub cmdRefrescar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Call RellenaGrid()
    End Sub

    Private Sub CmdCancela_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdCancela.Click
        Glb_sClavePromocion = ""
        Glb_sPromoOpcion = ""
        Glb_sTipoPromocion = ""
        Glb_iId_Promocion = 0
        Me.Close()
    End Sub
    Private Sub CmdAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdAceptar.Click

        ' The globals are assigned before the checks, so when a check fails and the form stays
        ' open they still hold the partial selection.
        Glb_iId_Promocion = iId_Promo
        Glb_sTipoPromocion = sTipoPromo
        Glb_sClavePromocion = sClave
        Glb_sPromoOpcion = sOpcion

        If Len(Trim(Glb_sClavePromocion)) <= 0 Then
            MsgBox("Debes especificar una promocion", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Selecciona la Promocion")
            Exit Sub
        End If

        If Len(Trim(Glb_sPromoOpcion)) <= 0 Then
            MsgBox("Debes especificar una opcion de la promocion", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Selecciona la Opcion")
            Exit Sub
        End If

        Me.Close()
    End Sub

    Private Sub RellenaGrid()
        Dim ssql As String = EstableceSql(1)
        Dim cmd As System.Data.SqlClient.SqlCommand = New SqlCommand(ssql, Glb_cnnServer())
        cmd.Parameters.AddWithValue("@Sucursal", Trim(txtSucursal.Text))
        cmd.Parameters.AddWithValue("@Articulo", Trim(txtArticulo.Text))
        ' A blank or non-numeric quantity makes CDbl raise an error before the query runs.
        cmd.Parameters.AddWithValue("@Cantidad", CDbl(Me.txtCantidad.Text))
        Dim dr As System.Data.SqlClient.SqlDataReader = cmd.ExecuteReader()
        Dim i As Integer

        Me.Cursor = Cursors.WaitCursor
        Grid.Rows.Clear()
        If dr.HasRows = True Then
            While dr.Read
                ' Values are added by position, so the grid's column order must be id, key, type,
                ' from-date, to-date to match the cells read in Grid_CellClick.
                Grid.Rows.Add(dr("Id_Promo"), Trim(dr("Clave")), Trim(dr("Tipo")), Pub_Muestra_Fecha(dr("De"), 0), Pub_Muestra_Fecha(dr("A"), 0))
                i = i + 1
            End While
        End If
        ' i counts the rows read, so three promotions give a title ending in "( 3 Combos
        ' Encontrados)".
        Me.Text = My.Application.Info.ProductName + " ( " + CStr(i) + " Combos Encontrados)"
        Me.Cursor = Cursors.Default
        dr.Close()
        dr = Nothing
    End Sub

    Private Sub RellenaGridDet()
        Dim ssql As String = EstableceSql(2)
        Dim cmd As System.Data.SqlClient.SqlCommand = New SqlCommand(ssql, Glb_cnnServer())
        Dim dr As System.Data.SqlClient.SqlDataReader = cmd.ExecuteReader()
        Dim i As Integer

        Me.Cursor = Cursors.WaitCursor
        GridDet.Rows.Clear()
        If dr.HasRows = True Then
            While dr.Read
                GridDet.Rows.Add(Trim(dr("Opcion")), Trim(dr("Articulo")), Trim(dr("Nombre")), dr("Cantidad"))
                i = i + 1
            End While
        End If
        ' The detail load overwrites the title with the count of option rows instead.
        Me.Text = My.Application.Info.ProductName + " ( " + CStr(i) + " Combos Encontrados)"
        Me.Cursor = Cursors.Default
        dr.Close()
        dr = Nothing
    End Sub

    Private Function EstableceSql(Optional ByVal Opt As Integer = 1) As String
        Dim ssql As String
        ssql = ""
        If Opt = 1 Then
            ssql = ssql + " Select  P.Id_Promo,P.Tipo ,P.Clave,P.De,P.A "
            ssql = ssql + " From dbo.Promociones P "
            ssql = ssql + " Inner Join alm.Divisiones D on P.Id_Empresa = D.Id_Empresa "
            ssql = ssql + " Inner Join alm.Articulos  A on A.Articulo = P.Articulo And A.Division = D.Division "
            ssql = ssql + " Where P.Id_Sucursal =@Sucursal"
            ssql = ssql + " And P.Articulo =@Articulo"
            ' Example: a promotion requiring 3 units is listed when the typed quantity is 5 and
            ' hidden when it is 2.
            ssql = ssql + " And P.Estatus ='Activo' and P.Cantidad<=@Cantidad"
            ssql = ssql + " Order By P.Id_Promo "

        Else
            ' A SENCILLA promotion yields one row with the fixed option 'A' built from its own
            ' Promo_Art and Promo_Cant, while a COMBO yields one row per detail entry sharing its
            ' Clave. UNION also removes duplicate rows.
            ssql = ssql + " Select 'A' as Opcion, P.Promo_Art Articulo,A.Nombre,P.Promo_Cant As Cantidad "
            ssql = ssql + " From Promociones  P  "
            ssql = ssql + " inner Join alm.Articulos A on P.Promo_Art = A.Articulo   "
            ssql = ssql + " Inner Join alm.Divisiones D on D.Division = A.Division "
            ssql = ssql + " where P.Tipo ='SENCILLA'  "
            ' The id is concatenated into the text and is 0 until a promotion row has been
            ' clicked.
            ssql = ssql + " And P.Id_Promo = " + CStr(iId_Promo)
            ssql = ssql + " UNION "
            ssql = ssql + " Select PD.Opcion as Opcion,PD.Articulo,A.Nombre,PD.Cantidad "
            ssql = ssql + " From Promociones  P "
            ssql = ssql + " inner Join Promociones_Tipos_det PD on P.Clave =PD.Clave "
            ssql = ssql + " Inner Join alm.Articulos  A on PD.Articulo = A.Articulo "
            ssql = ssql + " Inner Join alm.Divisiones D on D.Division = A.Division "
            ssql = ssql + " where P.Tipo ='COMBO'"
            ssql = ssql + " And P.Id_Promo = " + CStr(iId_Promo)
        End If

        EstableceSql = ssql
    End Function

    Private Sub Grid_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid.CellClick
        If Grid.Rows.Count > 0 Then
            ' The row comes from CurrentCell rather than from the event arguments.
            iId_Promo = Grid.Rows.Item(Grid.CurrentCell.RowIndex).Cells("Col_Id_Promo").Value
            sClave = Grid.Rows.Item(Grid.CurrentCell.RowIndex).Cells("Col_Clave").Value
            sTipoPromo = Grid.Rows.Item(Grid.CurrentCell.RowIndex).Cells("Col_Tipo").Value
            lblClavePromocion.Text = sClave
            ' The option is cleared so that one chosen under a previous promotion cannot be
            ' accepted with the new one.
            sOpcion = ""
            lblOpcion.Text = sOpcion
            Call RellenaGridDet()
        End If
    End Sub

    Private Sub GridDet_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GridDet.CellClick
        If GridDet.Rows.Count > 0 Then
            sOpcion = GridDet.Rows.Item(GridDet.CurrentCell.RowIndex).Cells("ColOpcion").Value
            lblOpcion.Text = sOpcion
        Else
            ' With no detail rows the option stays blank, which makes Accept refuse to close.
            sOpcion = ""
            lblOpcion.Text = sOpcion
        End If
    End Sub

End Class
