' Lists the parameters stored for one user in the XmlParametros table, lets the user edit the
' Valor column, and saves every row in one transaction. Loading and refreshing both run
' RellenaGrid, which reads the rows for the user named in CboUsuarioConsulta through the shared
' connection Glb_cnnServer and then adds a yellow end-of-list row. BtnActivarEdicion turns editing
' on, and BtnGuardar or BtnCancelar turns it back off. Saving calls ActualizaParametrosUsuario
' once per row, then reads the shared flag ActualizaXmlParametrosTodos, which is set to True
' before the loop, to decide between commit and rollback.
Imports System.Data.SqlClient

Public Class frmParametrosSistema

    ''' <summary>
    ''' Holds the transaction opened for a save. It is reset to Nothing after commit or rollback, so
    ''' the error handler rolls back only a transaction that is still open.
    ''' </summary>
    Private Transaccion As SqlTransaction

    Private Sub FormateaGrid()


        Grid.DefaultCellStyle.Font = New Font("Arial", 8.25, FontStyle.Regular)

    End Sub

    Private Sub cmdRefrescar_Click(sender As Object, e As EventArgs) Handles cmdRefrescar.Click

        RellenaGrid()

    End Sub

    Private Sub frmGridVistas_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        Dispose()

    End Sub

    Private Sub frmAbcConceptos_Load(sender As Object, e As EventArgs) Handles Me.Load

        CboUsuarioConsulta.Text = Trim(Glb_Usuario)

        FormateaGrid()
        RellenaGrid()

        Dim RegAfectado As Integer = Grid.Rows.Count

    End Sub

    Private Sub frmAbcConceptos_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged

        On Error Resume Next

        ' The tab takes the form height minus 40, and the grid takes whatever tab height is left
        ' below FrameConsultas, minus 40. On Error Resume Next ignores any error raised by these
        ' assignments.
        SSTab.Height = Me.Height - 40
        Grid.Height = SSTab.Height - FrameConsultas.Height - 40

    End Sub

    Private Function EstableceSql() As String

        Dim Sql As String
        Sql = ""
        Sql = Sql & " Select Parametro,     "
        Sql = Sql & " Valor,                "
        Sql = Sql & " Descripcion,          "
        Sql = Sql & " id_usuario            "
        Sql = Sql & " From XmlParametros    "
        ' RellenaGrid binds @IdUsuario to the trimmed text of CboUsuarioConsulta.
        Sql = Sql & " Where id_Usuario  = @IdUsuario       "
        Sql = Sql & " Order By Parametro Asc                  "

        Return Sql

    End Function

    Private Sub RellenaGrid()

        On Error GoTo L0

        Dim Sql As String
        Sql = EstableceSql()
        Dim Com As New SqlCommand(Sql, Glb_cnnServer)
        Com.Parameters.AddWithValue("@IdUsuario", Trim(CboUsuarioConsulta.Text))

        Dim RegAf As Integer
        Dim Dr   As SqlDataReader
        ' The reader is opened before the grid is cleared, so a failed query leaves the previous
        ' rows on screen.
        Dr = Com.ExecuteReader()

        Cursor = Cursors.WaitCursor

        Grid.Rows.Clear()

        If Dr.HasRows Then

            Do While Dr.Read

                ' Valor and Descripcion are trimmed, while Parametro is shown as read.
                Grid.Rows.Add(
                    Dr.Item("Parametro"),
                    Trim(Dr.Item("Valor")),
                    Trim(Dr.Item("Descripcion")))

                RegAf += 1

            Loop

        End If

        ' RegAf counts only data rows. For example, three records give "( 3 Parametros Encontrados
        ' )", and the blank marker row added below is not counted.
        Text = My.Application.Info.ProductName & " ( " & RegAf & " Parametros Encontrados )"

        Cursor = Cursors.Default

        ' Agrega una Fila en Blanco De Termino de Lista Para El Grid
        Grid.Rows.Add(New Object() {""})

        ' Colorear la Fila de Termino
        Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.Yellow

        Dr.Close()

        Dr = Nothing

        Exit Sub

L0:

        Cursor = Cursors.Default

        ' Dr is still Nothing here when ExecuteReader itself failed, so the reader is closed only
        ' if it was actually opened.
        If Dr IsNot Nothing Then Dr.Close()
        Dr = Nothing

        MsgBox(Err.Description, vbOKOnly, "Error ( RellenaGrid )")

    End Sub

    Private Sub CmdCancela_Click(sender As Object, e As EventArgs)

        SSTab.TabPages(0).Enabled = True
        SSTab.TabPages(1).Enabled = False

        Text = My.Application.Info.ProductName

        RellenaGrid()

    End Sub

    Private Sub CmdSalir_Click(sender As Object, e As EventArgs) Handles CmdSalir.Click

        Reset()
        Dispose()

        Close()

    End Sub

    Private Sub BtnActivarEdicion_Click(sender As Object, e As EventArgs) Handles BtnActivarEdicion.Click

        ' At least two rows means there is at least one data row besides the blank end row that
        ' RellenaGrid adds after a successful load.
        If Grid.Rows.Count >= 2 Then

            BtnActivarEdicion.Enabled = False

            Grid.EditMode = DataGridViewEditMode.EditOnKeystroke
            Grid.Columns("ColValor").DefaultCellStyle.BackColor = Color.LightGreen

            BtnGuardar.Enabled = True
            BtnCancelar.Enabled = True

        Else

            MsgBox("Selecciona Columnas Para Editar en el Grid", vbCritical, "Sin Columnas Editables")

        End If

    End Sub

    Private Sub BtnGuardar_Click(sender As Object, e As EventArgs) Handles BtnGuardar.Click

        Dim Valor As String

        If MsgBox("Desea Actualizar los " &
                  "Cambios Realizados a los Parametros",
                  vbYesNo + vbQuestion,
                  "Confirmar Cambios") = vbYes Then

            On Error GoTo L0

            Transaccion = Glb_cnnServer.BeginTransaction()

            Dim Id_fila As Integer = 0

            Cursor = Cursors.WaitCursor

            ActualizaXmlParametrosTodos = True

            ' Stopping at Count - 1 skips the blank end row. With four grid rows, for example,
            ' indexes 0 to 2 are saved.
            While Id_fila < Grid.Rows.Count - 1

                ' A cell whose value is Nothing raises an error on ToString, which jumps to L0 and
                ' rolls back every row already sent.
                Dim Parame As String = Trim(Grid.Rows(Id_fila).Cells("ColParametro").Value.ToString)
                Valor = Trim(Grid.Rows(Id_fila).Cells("ColValor").Value.ToString)
                Dim Idusu As String = Trim(CboUsuarioConsulta.Text)

                Id_fila += 1

                ActualizaParametrosUsuario(Parame, Valor, Transaccion)

            End While

            ' Commit happens only if the flag is still True after all rows have been processed.
            If ActualizaXmlParametrosTodos Then

                Transaccion.Commit()
                Transaccion = Nothing

                MsgBox("Los Cambios en la Configuracion de Parametros Se Actualizaron Correctamente",
                        vbInformation,
                        "Parametros Actualizados")

            Else

                Transaccion.Rollback()
                Transaccion = Nothing

                MsgBox("Error Al Actualizar Parametros, Transaccion Cancelada Por Completo",
                       vbCritical,
                       "Edicion Cancelada")

            End If

        End If

        ' This point is reached after a save and also after answering No. Either way the grid goes
        ' back to non-editing mode without being reloaded.
        BtnActivarEdicion.Enabled = True
        Grid.EditMode = DataGridViewEditMode.EditProgrammatically
        Grid.Columns("ColValor").DefaultCellStyle.BackColor = Color.White

        BtnGuardar.Enabled = False
        BtnCancelar.Enabled = False

        Cursor = Cursors.Default

        Exit Sub
L0:

        ' Rolls back whatever rows were written before the failure.
        If Transaccion IsNot Nothing Then Transaccion.Rollback()
        Transaccion = Nothing

        Cursor = Cursors.Default

        MsgBox(Err.Description, vbCritical, "Error ( ActualizarParametros )")

    End Sub

    Private Sub BtnCancelar_Click(sender As Object, e As EventArgs) Handles BtnCancelar.Click

        MsgBox("Edicion Cancelada", vbInformation, "Edicion Cancelada")

        BtnActivarEdicion.Enabled = True
        Grid.EditMode = DataGridViewEditMode.EditProgrammatically
        Grid.Columns("ColValor").DefaultCellStyle.BackColor = Color.White

        BtnGuardar.Enabled = False
        BtnCancelar.Enabled = False

        ' Reloading from the database throws away any values that were edited but not saved.
        RellenaGrid()

    End Sub

End Class
