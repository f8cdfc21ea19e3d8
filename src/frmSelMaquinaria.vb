Imports System.Data.SqlClient

''' <summary>
''' Picks one of the customer's machines (Maquinaria with Marcas, ModeloMaquinaria and
''' TipoMaquinaria, as FrmServiciosContrato lists them). The caller sets TxtId_cliente and reads
''' iId_MaquinariaSel (0 when none), sMarca, sModelo, sSerieMaquinaria and sTipoMaquinaria.
''' </summary>
Public Class frmSelMaquinaria

    Private Sub frmSelMaquinaria_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The selection is reset before loading, so a dialog closed from the title bar reports 0
        ' and empty strings to the caller.
        LimpiaSeleccion()
        ' Unlike the article picker, this list is loaded on open without a filter, showing every
        ' machine of the customer in TxtId_cliente. The caller must therefore set that box before
        ' ShowDialog.
        RellenaGrid()
    End Sub

    Private Sub LimpiaSeleccion()
        ' An id of 0 is what the caller reads as "no machine chosen". Both load and cancel set it.
        iId_MaquinariaSel = 0
        sMarca = "" : sModelo = "" : sSerieMaquinaria = "" : sTipoMaquinaria = ""
    End Sub

    Private Sub RellenaGrid()
        On Error GoTo L0
        Dim Sql As String = ""
        ' The inner joins leave out any machine whose brand or model is missing, and any machine
        ' whose model has no type row.
        Sql = Sql & " Select M1.Id_Maquinaria, M2.Marca, M3.Modelo, M1.Serie, M4.TipoMaquinaria "
        Sql = Sql & " From Maquinaria M1 "
        Sql = Sql & " Inner Join Marcas M2 On M1.Id_Marca = M2.Id_Marca "
        Sql = Sql & " Inner Join ModeloMaquinaria M3 On M1.Id_Modelo = M3.Id_Modelo "
        Sql = Sql & " Inner Join TipoMaquinaria M4 On M3.Id_TipoMaquinaria = M4.Id_TipoMaquinaria "
        ' Id_Maquinaria <> 0 keeps a row with id 0 out of the choices, so 0 can only mean "none".
        Sql = Sql & " Where M1.Id_Maquinaria <> 0 And M1.Id_Cliente = @Id_Cliente "
        ' The filter clause is appended only when text is present. @Filtro is still added every
        ' time; SQL Server accepts a parameter the text does not reference.
        If Trim(txtFiltro.Text) <> "" Then Sql = Sql & " And (M1.Serie Like '%' + @Filtro + '%' Or M2.Marca Like '%' + @Filtro + '%' Or M3.Modelo Like '%' + @Filtro + '%') "
        Sql = Sql & " Order By M1.Id_Maquinaria "
        Dim cmd As New SqlCommand(Sql, Glb_cnnServer)
        cmd.Parameters.AddWithValue("@Id_Cliente", Trim(TxtId_cliente.Text))
        cmd.Parameters.AddWithValue("@Filtro", Trim(txtFiltro.Text))
        Grid.Rows.Clear()
        Dim Dr As SqlDataReader = cmd.ExecuteReader
        While Dr.Read
            ' The id is stored untrimmed because it is read back with CInt. The text columns are
            ' trimmed here, so the accept handler copies them without trimming again.
            Grid.Rows.Add(Dr("Id_Maquinaria"), Trim(Dr("Marca")), Trim(Dr("Modelo")), Trim(Dr("Serie")), Trim(Dr("TipoMaquinaria")))
        End While
        Dr.Close()
        Exit Sub
L0:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "Error (RellenaGrid)")
    End Sub

    Private Sub cmdRefrescar_Click(sender As Object, e As EventArgs) Handles cmdRefrescar.Click
        RellenaGrid()
    End Sub

    Private Sub cmdAceptar_Click(sender As Object, e As EventArgs) Handles cmdAceptar.Click
        If Grid.CurrentRow Is Nothing Then Exit Sub
        With Grid.CurrentRow
            ' The machine id goes back as Integer, and each text cell is turned into a String with
            ' "" &, which gives "" for an empty cell.
            iId_MaquinariaSel = CInt(.Cells("ColId").Value)
            sMarca = "" & .Cells("ColMarca").Value
            sModelo = "" & .Cells("ColModelo").Value
            sSerieMaquinaria = "" & .Cells("ColSerie").Value
            sTipoMaquinaria = "" & .Cells("ColTipo").Value
        End With
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Grid_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles Grid.CellDoubleClick
        ' Header-row double-clicks have RowIndex -1 and are ignored.
        If e.RowIndex >= 0 Then cmdAceptar_Click(sender, e)
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        ' Cancel clears the outputs again, so any earlier OK result from the same form instance is
        ' not left behind.
        LimpiaSeleccion()
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

End Class
