Imports System.Data.SqlClient

''' <summary>
''' Office helpers shared by the forms: list and key handling, bank-account and payment-kind
''' combos, CFDI 4.0 name and rounding rules. The access rights of the buttons are in
''' NetFunciones.EvaluarAcciones.
''' </summary>
Public Module VOficina

    ''' <summary>Shows and enables a form's refresh button.</summary>
    Public Sub btnMostrar(ByVal Boton As Button)
        Boton.Visible = True
        Boton.Enabled = True
    End Sub

    ''' <summary>Lets digits, control keys and one decimal point (none yet in the box) through.</summary>
    Public Sub Key_NumerosyDecimal(ByVal Caja As TextBox, ByVal e As KeyPressEventArgs)
        If Char.IsDigit(e.KeyChar) OrElse Char.IsControl(e.KeyChar) Then Return
        If e.KeyChar = "."c AndAlso Not Caja.Text.Remove(Caja.SelectionStart, Caja.SelectionLength).Contains(".") Then Return
        e.Handled = True
    End Sub

    ''' <summary>Selects every item of a ListBox.</summary>
    Public Sub seleccionarTodo(ByVal Lista As ListBox)
        For i As Integer = 0 To Lista.Items.Count - 1
            Lista.SetSelected(i, True)
        Next
    End Sub

    ''' <summary>Gives dt the one string column "valor" that the filter tables use.</summary>
    Public Sub CrearDtTempString(ByRef dt As DataTable)
        If dt Is Nothing Then dt = New DataTable
        If Not dt.Columns.Contains("valor") Then dt.Columns.Add("valor", GetType(String))
    End Sub

    ''' <summary>
    ''' Rounds to the given decimals with the midpoint to the even digit (banker's rounding), as
    ''' the CFDI amounts are checked.
    ''' </summary>
    Public Function RoundToEven(ByVal Valor As Decimal, ByVal Decimales As Integer) As Decimal
        Return Math.Round(Valor, Decimales, MidpointRounding.ToEven)
    End Function

    ''' <summary>
    ''' The name of a taxpayer as CFDI 4.0 wants it: upper case, single spaces, and without the
    ''' company-type suffix (S.A. DE C.V., S. DE R.L. DE C.V., S.C., A.C. ...).
    ''' </summary>
    Public Function RazonSocialV4(ByVal Nombre As String) As String
        Dim s As String = System.Text.RegularExpressions.Regex.Replace(UCase(Trim(Nombre)), "\s+", " ")
        Dim regimen As String = ",?\s+(S\.?\s?A\.?\s?P\.?\s?I\.?|S\.?\s?A\.?\s?B\.?|S\.?\s?A\.?|S\.?\s?DE\s?R\.?\s?L\.?|S\.?\s?EN\s?C\.?(\s?POR\s?A\.?)?|S\.?\s?EN\s?N\.?\s?C\.?|S\.?\s?C\.?|A\.?\s?C\.?|S\.?\s?A\.?\s?S\.?|S\.?\s?C\.?\s?L\.?|S\.?\s?C\.?\s?S\.?|S\.?\s?P\.?\s?R\.?)(\s?DE\s?C\.?\s?V\.?)?(\s?DE\s?R\.?\s?L\.?)?$"
        s = System.Text.RegularExpressions.Regex.Replace(s, regimen, "")
        Return s.Trim.TrimEnd(","c).Trim
    End Function

    ''' <summary>
    ''' The company's bank accounts (CtaBancos) as "0001 BANCO CUENTA MONEDA"; ValueMember is
    ''' Id_Cuenta. Filtered by bank and currency when given.
    ''' </summary>
    Public Sub pubRellenarCboCtaBancos(ByVal Cbo As ComboBox, ByVal Usuario As String, ByVal bTodas As Boolean, ByVal Banco As String, ByVal Moneda As String)
        Dim Sql As String = "Select Id_Cuenta, Right('0000' + Cast(Id_Cuenta As Varchar(10)), 4) + ' ' + RTrim(Id_Banco) + ' ' + RTrim(Cuenta) + ' ' + RTrim(Moneda) As Cuenta " &
                            "From CtaBancos Where Id_Empresa = @Id_Empresa"
        If Trim(Banco) <> "" Then Sql &= " And Id_Banco = @Id_Banco"
        If Trim(Moneda) <> "" Then Sql &= " And Moneda = @Moneda"
        Dim cmd As New SqlCommand(Sql & " Order By Id_Cuenta", Glb_cnnServer)
        cmd.Parameters.AddWithValue("@Id_Empresa", Glb_Id_Empresa)
        cmd.Parameters.AddWithValue("@Id_Banco", Trim(Banco))
        cmd.Parameters.AddWithValue("@Moneda", Trim(Moneda))
        LlenarCombo(Cbo, cmd, bTodas)
    End Sub

    ''' <summary>The kinds of payment (XmlTablas TIPOS_PAGO); Tipo 1 lists those of receivables.</summary>
    Public Sub pubRellenarCboTiposPago(ByVal Cbo As ComboBox, ByVal Tipo As Integer)
        Dim cmd As New SqlCommand("Select RTrim(Valor) As Valor, RTrim(Descripcion) As Descripcion From XmlTablas Where Tabla = @Tabla Order By Valor", Glb_cnnServer)
        cmd.Parameters.AddWithValue("@Tabla", "TIPOS_PAGO" & If(Tipo = 1, "", "_" & Tipo))
        LlenarCombo(Cbo, cmd, True)
    End Sub

    ''' <summary>
    ''' The text of a bank account as the account combos show it (pubRellenarCboCtaBancos):
    ''' "0001 BANCO CUENTA MONEDA", whose first four characters the forms read back as the id.
    ''' </summary>
    Public Function pubCtaBancos(ByVal Id_Cuenta As Object, ByVal Cuenta As String, ByVal Banco As String, ByVal Empresa As String, ByVal Sucursal As String, ByVal Moneda As String) As String
        Return Right("0000" & CStr(CInt(Val(If(Id_Cuenta, "").ToString))), 4) & " " & Trim(Banco) & " " & Trim(Cuenta) & " " & Trim(Moneda)
    End Function

    ''' <summary>The status (CLI_EdoCta.sEstatus) of the collection deposit: CAPTURA, ACTUALIZAD ...</summary>
    Public Function DameEstatusDeposito(ByVal Movimiento As String) As String
        Dim cmd As New SqlCommand("Select RTrim(sEstatus) From CLI_EdoCta Where Id_Empresa = @Id_Empresa And Cve_Documento = @Movimiento", Glb_cnnServer)
        cmd.Parameters.AddWithValue("@Id_Empresa", Glb_Id_Empresa)
        cmd.Parameters.AddWithValue("@Movimiento", Trim(Movimiento))
        Dim r As Object = cmd.ExecuteScalar()
        Return If(r Is Nothing OrElse IsDBNull(r), "", r.ToString)
    End Function

    ''' <summary>
    ''' A system parameter (Gob_Parametros, read as PubParametro reads it) that is created with
    ''' its module, description and default value the first time it is asked for.
    ''' </summary>
    Public Function PubParametroAuto(ByVal Parametro As String, ByVal Llave1 As String, ByVal Llave2 As String, ByVal Llave3 As String, ByVal Modulo As String, ByVal Descripcion As String, ByVal ValorDefault As String) As String
        Dim cmd As New SqlCommand("If Not Exists (Select 1 From Gob_Parametros Where Id_Empresa = @Id_Empresa And Parametro = @Parametro And Llave1 = @Llave1 And Llave2 = @Llave2 And Llave3 = @Llave3 And Modulo = @Modulo)" &
                                  " Insert Into Gob_Parametros (Id_Empresa, Parametro, Llave1, Llave2, Llave3, Modulo, Descripcion, Valor) Values (@Id_Empresa, @Parametro, @Llave1, @Llave2, @Llave3, @Modulo, @Descripcion, @Valor)", Glb_cnnServer)
        cmd.Parameters.AddWithValue("@Id_Empresa", Glb_Id_Empresa)
        cmd.Parameters.AddWithValue("@Parametro", Trim(Parametro))
        cmd.Parameters.AddWithValue("@Llave1", Trim(Llave1))
        cmd.Parameters.AddWithValue("@Llave2", Trim(Llave2))
        cmd.Parameters.AddWithValue("@Llave3", Trim(Llave3))
        cmd.Parameters.AddWithValue("@Modulo", Trim(Modulo))
        cmd.Parameters.AddWithValue("@Descripcion", Trim(Descripcion))
        cmd.Parameters.AddWithValue("@Valor", Trim(ValorDefault))
        cmd.ExecuteNonQuery()
        Dim Valor As String = PubParametro(Parametro, Nothing, Llave1, Llave2, Llave3, Modulo)
        Return If(Valor = "", Trim(ValorDefault), Valor)
    End Function

    ''' <summary>The picture of the box as JPEG bytes, for the image columns.</summary>
    Public Function DameFoto(ByVal Foto As PictureBox) As Byte()
        If Foto.Image Is Nothing Then Return Nothing
        Using ms As New System.IO.MemoryStream
            Foto.Image.Save(ms, System.Drawing.Imaging.ImageFormat.Jpeg)
            Return ms.ToArray()
        End Using
    End Function

    ''' <summary>The rows of the X report of a CFDI 3.3/4.0 movement (procedure SP_ReporteCFDI_33_X).</summary>
    Public Function SP_ReporteCFDI_33_X(ByVal Movimiento As String) As SqlDataReader
        Dim Cmd As New SqlCommand("SP_ReporteCFDI_33_X", Glb_cnnServer)
        Cmd.CommandType = CommandType.StoredProcedure
        Cmd.CommandTimeout = 0
        Cmd.Parameters.AddWithValue("@Id_Empresa", Glb_Id_Empresa)
        Cmd.Parameters.AddWithValue("@Movimiento", If(Movimiento, CObj(DBNull.Value)))
        Return Cmd.ExecuteReader()
    End Function

    Private Sub LlenarCombo(ByVal Cbo As ComboBox, ByVal cmd As SqlCommand, ByVal bTodos As Boolean)
        Dim dt As New DataTable
        Using da As New SqlDataAdapter(cmd)
            da.Fill(dt)
        End Using
        If bTodos Then
            Dim dr As DataRow = dt.NewRow
            dr(0) = 0
            dr(1) = "TODAS"
            dt.Rows.InsertAt(dr, 0)
        End If
        Cbo.DataSource = Nothing
        Cbo.ValueMember = dt.Columns(0).ColumnName
        Cbo.DisplayMember = dt.Columns(1).ColumnName
        Cbo.DataSource = dt
    End Sub

End Module
