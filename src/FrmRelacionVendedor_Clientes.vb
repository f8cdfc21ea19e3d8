' Lists the clients assigned to a seller, filtered by branch and by client number, and lets the
' user tick rows, export the grid to Excel or release the ticked movements. Load fills the branch
' combo and builds the movement table, then RellenaGrid calls Vtas_SP_TraerClientesxVendedor and
' rebuilds the grid from its reader. The client textbox accepts only numbers and fills the client
' name on focus loss or through the selection dialog. The selection checkbox copies its state to
' every row. CargaMovtos gathers the ticked rows into dtMovimientos, which cmdLiberar_Click sends
' to CLI_SP_LiberarFacturaReparto before reloading the grid.
#Region "Imports"
Imports System
Imports System.Windows
Imports System.Windows.Forms
Imports System.Drawing.Printing
Imports System.Data.SqlClient
Imports torreVio.VOficina
Imports System.Math
Imports System.Data
Imports CrystalDecisions.CrystalReports.Engine
Imports Azure.Storage.Blobs
Imports Azure.Storage.Blobs.Models
Imports Azure
Imports Newtonsoft.Json
Imports torreVio.NetVariables
Imports System.Data.OleDb
Imports ThoughtWorks.QRCode
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.Security.Cryptography

#End Region

Public Class FrmRelacionVendedor_Clientes
    Dim Cliente As String
    Dim NombreCliente As String
    Dim dtRel_Doc_Fac_Alm1 As New dsAlmacen.dtRel_Doc_Fac_AlmDataTable
    Dim RowTemDetalle As DataRow
    ''' <summary>
    ''' One-column table created in Load, so it exists before CargaMovtos clears and refills it with
    ''' the values of the ticked rows.
    ''' </summary>
    Dim dtMovimientos As DataTable
    ''' <summary>
    ''' Set to 0 while Load fills the branch combo and to 1 afterwards.
    ''' </summary>
    Dim iOpc As Integer
    ''' <summary>
    ''' Filter values rebuilt by RellenaGrid on every refresh.
    ''' </summary>
    Dim sSucursal As String = ""
    Dim sCliente As String = ""
    Dim sVendedor As String = ""
    Dim sRepartidor As String = ""

    Private Sub FormateaGrid()

     
    End Sub

    Private Sub FrmRelacionVendedor_Clientes_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        ' EvaluarAcciones is applied to the add and delete branch buttons only when the trimmed,
        ' uppercased profile type is "INCLUYENTE".
        If UCase(Trim(NetVariables.Glb_TipoPerfil)) = "INCLUYENTE" Then
            EvaluarAcciones(Me.Name, btnAgregarSucursal, Nothing, Nothing, btnEliminarsucursal)
        End If

        btnMostrar(Me.cmdRefrescar)

        FormateaGrid()
        iOpc = 0
        pubRellenarCboSucursales(CboSucursalConsulta, True)
        iOpc = 1

        dtMovimientos = New DataTable
        dtMovimientos.Columns.Add("Movimiento", GetType(System.String))

        ' The first load uses whatever the textboxes and combo hold when the form opens.
        RellenaGrid()
    End Sub
    Private Sub frmSaldosClientes_SizeChanged(sender As System.Object, e As System.EventArgs) Handles Me.SizeChanged
        On Error Resume Next
    End Sub

    Private Sub CmdRefrescar_Click(sender As System.Object, e As System.EventArgs) Handles cmdRefrescar.Click
        RellenaGrid()
    End Sub
    Private Sub RellenaGrid()
        ' Blank or whitespace-only text gives an empty client filter in sCliente. The stored
        ' procedure, however, receives the trimmed textbox text directly.
        If Len(Trim(txtCliente.Text)) = 0 Then
            sCliente = ""
        Else
            sCliente = txtCliente.Text
        End If

        sVendedor = txtId_Vendedor.Text

        If (Trim(UCase(CboSucursalConsulta.Text))) = "TODOS" Or Trim(UCase(CboSucursalConsulta.Text)) = "TODAS" Or Trim(UCase(CboSucursalConsulta.Text)) = "0" Then
            sSucursal = ""
        Else
            sSucursal = CboSucursalConsulta.Text
        End If

        Dim Drtemd As SqlClient.SqlDataReader
        Drtemd = Vtas_SP_TraerClientesxVendedor(sVendedor, sSucursal, Trim(txtCliente.Text))
        Dim iReg As Integer = 0
        Me.Cursor = Cursors.WaitCursor
        ' The grid is cleared before the checkbox is unchecked, so the SelectAll that the uncheck
        ' triggers finds no rows.
        Grid.Rows.Clear()
        chkSelect.Checked = False
        If Drtemd.HasRows Then
            Do While Drtemd.Read()
                ' Each row holds an unticked selection cell, then branch, client id and name, in
                ' the grid's column order.
                Grid.Rows.Add( _
                False, _
                Drtemd("Id_Sucursal"), _
                Drtemd("Id_Cliente"), _
                Drtemd("Nombre"))
                iReg = iReg + 1
            Loop
        End If
        Drtemd.Close()
        Me.Cursor = Cursors.Default
        ' With 12 rows read, the title ends in "(12) Registros Encontrados".
        Me.Text = My.Application.Info.ProductName & " (" & iReg & ") Registros Encontrados "
    End Sub

    Private Sub BtnExporta_a_Excel_Click(sender As System.Object, e As System.EventArgs) Handles BtnExporta_a_Excel.Click
        If MsgBox("Deseas exportar la informacion mostrada en el Grid a Microsoft Excel", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Exportar a Excel") = MsgBoxResult.Yes Then
            Me.Cursor = Cursors.WaitCursor
            Exporta_a_Excel(Grid)
            Me.Cursor = Cursors.Default
        End If
    End Sub

    Private Sub CmdSalir_Click(sender As System.Object, e As System.EventArgs) Handles CmdSalir.Click
        ' Closes any files opened through the Visual Basic FileSystem functions before the form
        ' closes.
        FileSystem.Reset()
        Me.Close()
    End Sub
    Private Sub txtCliente_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtCliente.TextAlignChanged
        ' Text that is not blank and not numeric is wiped.
        If IsNumeric(txtCliente.Text) = False And Trim(txtCliente.Text) <> "" Then
            txtCliente.Text = ""
        End If
    End Sub
    Private Sub TxtCliente_GotFocus(sender As Object, e As EventArgs) Handles txtCliente.GotFocus
        pubResalta(txtCliente)
    End Sub
    Private Sub TxtCliente_KeyDown(sender As Object, e As KeyEventArgs) Handles txtCliente.KeyDown
        If IsNumeric(txtCliente.Text) Then
            If e.KeyCode = Keys.Enter And IsNumeric(txtCliente.Text) Then
                ' Numeric text is zero-padded to four digits, so "42" becomes "0042", while
                ' "12345" stays as it is. Focus then moves to the search button.
                txtCliente.Text = String.Format("{0:0000}", CInt(txtCliente.Text))
                BtnBuscarCliente.Focus()
            End If
        End If
    End Sub
    Private Sub TxtCliente_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCliente.KeyPress
        ' Marking Enter as handled stops the key from being typed into the box.
        If e.KeyChar = Convert.ToChar(13) Then
            e.Handled = True
        End If

    End Sub
    Private Sub TxtCliente_LostFocus(sender As Object, e As EventArgs) Handles txtCliente.LostFocus
        ' Non-numeric text is cleared first, so the lookup below runs with an empty id in that
        ' case.
        If IsNumeric(txtCliente.Text) = False Then
            txtCliente.Text = ""
        End If
        CargaDatosCliente()
    End Sub
    Private Sub CargaDatosCliente()

        Dim DatosCliente As Array
        DatosCliente = TraeDatosCliente(txtCliente.Text.Trim, "MXN", "", 1, "", "")
        ' A first element of "1" means the client was found, and its name is taken from the second
        ' element. Any other value clears the name.
        If DatosCliente(0).ToString.Trim = "1" Then
            txtNombreCliente.Text = DatosCliente(1)
        Else
            txtNombreCliente.Text = ""
        End If
    End Sub
    Private Sub BtnBuscarCliente_Click(sender As System.Object, e As System.EventArgs) Handles BtnBuscarCliente.Click
        ' Errors from the dialog or the assignments are skipped, and the remaining lines still
        ' run.
        On Error Resume Next
        frmSelCliente.ShowDialog()
        ' The selection dialog returns its choice through these shared globals.
        txtCliente.Text = Glb_IdCliente
        txtNombreCliente.Text = Glb_NombreCliente
        cmdRefrescar.Focus()
    End Sub

    Private Sub chkSelect_CheckedChanged(sender As Object, e As EventArgs) Handles chkSelect.CheckedChanged
        SelectAll()
    End Sub

    Sub SelectAll()
        For Each row As DataGridViewRow In Grid.Rows()
            row.Cells("ColSel").Value = chkSelect.Checked
        Next
    End Sub

    Sub CargaMovtos()
        dtMovimientos.Rows.Clear()

        ' Only rows whose ColSel is True add their ColMovimiento value. The table is cleared
        ' first, so repeated calls do not pile up rows.
        For Each row As DataGridViewRow In Grid.Rows()
            RowTemDetalle = dtMovimientos.NewRow()
            If row.Cells("ColSel").Value = True Then
                dtMovimientos.Rows.Add(row.Cells("ColMovimiento").Value)
            End If
        Next
    End Sub

    Private Sub cmdLiberar_Click(sender As System.Object, e As System.EventArgs)
        If MsgBox("Estas seguro de Liberar los movimientos seleccionados para su Cobranza ?", MsgBoxStyle.OkCancel, "Entrega de Producto") = MsgBoxResult.Ok Then
            Call CargaMovtos()

            ' When nothing is ticked, the procedure is not called.
            If dtMovimientos.Rows.Count > 0 Then
                Dim Mensaje As String()

                Mensaje = Conexiones.CLI_SP_LiberarFacturaReparto(dtMovimientos)

                ' A nonzero numeric first element counts as failure and leaves the grid untouched.
                ' On success the grid is reloaded, which also clears all ticks.
                If Val(Mensaje(0)) <> 0 Then
                    MsgBox("No fue posible modificar los registros, verifique informacion e intente nuevamente ", MsgBoxStyle.Information, "")
                    Exit Sub
                End If

                RellenaGrid()
            End If
        End If
    End Sub

    Private Sub Grid_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid.CellContentClick
        ' Any error in this handler is shown as a message box with its description.
        On Error GoTo ErrSelAll
        If Grid.Rows.Count <= 0 Then Exit Sub
        Dim doc As String = Grid.CurrentRow.Cells("ColSucursal").Value
        Dim vale As String = Grid.CurrentRow.Cells("ColId_Cliente").Value
        Exit Sub
ErrSelAll:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "Error al Seleccionar el Registro")
    End Sub


End Class
