Imports System.Data.SqlClient

''' <summary>
''' Shows an accounting policy (Polizas header and PolizasDet lines with the account names of
''' CuentasCtb). The caller sets CmbEmpresa (company), TxtPoliza and TxtAccion ("CONSULTA": read
''' only) before ShowDialog.
''' </summary>
Public Class frmVerCtbPoliza

    Private Sub frmVerCtbPoliza_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        TraerPoliza()
    End Sub

    Private Sub TraerPoliza()
        On Error GoTo L0
        ' The company comes from the caller's CmbEmpresa text and falls back to the session
        ' company when that text is empty.
        Dim sEmpresa As String = Trim(CmbEmpresa.Text)
        If sEmpresa = "" Then sEmpresa = "" & Glb_Id_Empresa
        Grid.Rows.Clear()
        ' The header boxes are blanked first so a policy that is not found shows nothing. The
        ' not-found test at the end relies on txtFecha being "".
        txtFecha.Text = "" : txtSerie.Text = "" : txtEstatus.Text = "" : txtConcepto.Text = ""

        Dim Sql As String = ""
        Sql = Sql & " Select P.Fecha, P.Serie, Coalesce(S.Nombre,'') As NombreSerie, P.Numero, "
        Sql = Sql & " Coalesce(P.Estatus,'') As Estatus, Coalesce(P.Concepto,'') As Concepto "
        ' The Left Join on Series (matched with the company) keeps the policy even when its series
        ' has no row; NombreSerie is then "".
        Sql = Sql & " From Polizas P Left Join Series S On P.Serie = S.Serie And P.Id_Empresa = S.Id_Empresa "
        Sql = Sql & " Where P.Id_Empresa = @Id_Empresa And P.Poliza = @Poliza "
        Dim cmd As New SqlCommand(Sql, Glb_cnnServer)
        cmd.Parameters.AddWithValue("@Id_Empresa", sEmpresa)
        cmd.Parameters.AddWithValue("@Poliza", Trim(TxtPoliza.Text))
        Dim Dr As SqlDataReader = cmd.ExecuteReader
        ' Only the first header row is shown.
        If Dr.Read Then
            txtFecha.Text = Format(Dr("Fecha"), "dd/MM/yyyy")
            ' e.g. Serie "D", Numero 15 and series name "Diario" show as "D 15 - Diario".
            txtSerie.Text = Trim(Dr("Serie")) & " " & Trim(Dr("Numero")) & " - " & Trim(Dr("NombreSerie"))
            txtEstatus.Text = Trim(Dr("Estatus"))
            txtConcepto.Text = Trim(Dr("Concepto"))
        End If
        Dr.Close()

        Sql = ""
        Sql = Sql & " Select PD.Renglon, PD.Id_CuentaCtb, Coalesce(C.Nombre,'') As NomCuenta, PD.Debe, PD.Haber, "
        Sql = Sql & " Coalesce(PD.Referencia,'') As Referencia, Coalesce(PD.Concepto,'') As Concepto "
        ' The account name is joined on company too, so an account code that also exists in
        ' another company is not picked up.
        Sql = Sql & " From PolizasDet PD Left Join CuentasCtb C On PD.Id_CuentaCtb = C.Id_CuentaCtb And PD.Id_Empresa = C.Id_Empresa "
        Sql = Sql & " Where PD.Id_Empresa = @Id_Empresa And PD.Poliza = @Poliza "
        Sql = Sql & " Order By PD.Renglon "
        cmd = New SqlCommand(Sql, Glb_cnnServer)
        cmd.Parameters.AddWithValue("@Id_Empresa", sEmpresa)
        cmd.Parameters.AddWithValue("@Poliza", Trim(TxtPoliza.Text))
        Dr = cmd.ExecuteReader
        ' Debe and Haber are summed from the lines and shown side by side; they are not compared
        ' with each other here.
        Dim dDebe As Decimal = 0, dHaber As Decimal = 0
        While Dr.Read
            Grid.Rows.Add(Dr("Renglon"), Trim(Dr("Id_CuentaCtb")), Trim(Dr("NomCuenta")), FormatNumber(Dr("Debe"), 2), FormatNumber(Dr("Haber"), 2), Trim(Dr("Referencia")), Trim(Dr("Concepto")))
            dDebe += CDec(Dr("Debe"))
            dHaber += CDec(Dr("Haber"))
        End While
        Dr.Close()
        txtDebe.Text = FormatNumber(dDebe, 2)
        txtHaber.Text = FormatNumber(dHaber, 2)
        ' The title shows the policy and its line count, e.g. "Poliza 123 (4) Renglones".
        Me.Text = "Poliza " & Trim(TxtPoliza.Text) & " (" & Grid.Rows.Count & ") Renglones"
        ' The not-found message appears only when there are no lines and no header. A header
        ' without lines, or lines without a header, shows no message.
        If Grid.Rows.Count = 0 And txtFecha.Text = "" Then
            MsgBox("No se encontro la poliza " & Trim(TxtPoliza.Text), MsgBoxStyle.Information, "Poliza Contable")
        End If
        Exit Sub
L0:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "Error (TraerPoliza)")
    End Sub

    Private Sub CmdSalir_Click(sender As Object, e As EventArgs) Handles CmdSalir.Click
        Me.Close()
    End Sub

End Class
