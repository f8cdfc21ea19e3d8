' Maps the delivery registry's configuration data between business objects and stored procedures:
' delivery periods per branch, skills, measures, fleet vehicles, urgent-delivery reasons and
' rented vehicles. Each method runs the same sequence on the command Cm inherited from the base
' class. CreaSp creates the command, AnadeParametroInput and AnadeParametroOutput attach
' parameters to it, and then ObtenDataSet, ExecuteNonQuery or EjecutaObtenSalida runs it. Readers
' turn result tables into objects by column name. Saves flatten objects into DataTables built by
' the helpers in the Estructuras region and pass them as table parameters.
Imports System.Data.SqlClient
Imports torreVio.RegistroReparto.Reparto
Imports torreVio.RegistroReparto.Reparto.Helpers

Namespace RegistroReparto.Configuracion
    ''' <summary>
    ''' Takes the connection, the command Cm and the helper calls (CreaSp, AnadeParametro*,
    ''' ObtenDataSet, EjecutaObtenSalida) from RegRepConexiones and declares no fields of its own,
    ''' so every method works on that single inherited command.
    ''' </summary>
    Public Class ConfiguracionRepo
        Inherits RegRepConexiones

        Public Sub New()
            MyBase.New()
        End Sub

        ''' <summary>
        ''' The hour count is read from the parameter only after ExecuteNonQuery has run the
        ''' procedure; a null value there makes Integer.Parse throw rather than yield zero.
        ''' </summary>
        Public Function PeriodoEntregaActivo(ByRef empresa As String, ByRef sucursal As String) As Integer
            ' Construir el objeto SqlCommand()
            CreaSp("regrep.PeriodoEntregaSucursal")
            ' Parámetros de entrada
            ' @ParCadEmpresa 
            AnadeParametroInput("@ParCadEmpresa", empresa)
            ' @ParCadSucursal
            AnadeParametroInput("@ParCadSucursal", sucursal)
            ' @ParIntCantidadHoras
            ' Declared as output so the hour count comes back through the parameter rather than a
            ' result set.
            AnadeParametroOutput("@ParIntCantidadHoras", SqlDbType.Int, 2)
            ' Ejecuta el SP
            Cm.ExecuteNonQuery()
            ' Regresa el valor 
            Return Integer.Parse(Cm.Parameters("@ParIntCantidadHoras").Value)
        End Function
        ''' <summary>
        ''' Builds one PeriodoEntrega per row of the first result table, in the order the procedure
        ''' returns them; a result with no rows gives an empty list rather than an exception.
        ''' </summary>
        Public Function PeriodoEntregaCarga(ByRef empresa As String, ByRef usuario As String) As List(Of PeriodoEntrega)
            ' Construir el objeto SqlCommand()
            CreaSp("regrep.PeriodoEntregaCarga")
            ' Parámetros de entrada
            ' @ParCadEmpresa 
            AnadeParametroInput("@ParCadEmpresa", empresa)
            ' @ParCadUsuario
            AnadeParametroInput("@ParCadUsuario", usuario)
            ' Obtiene resultado del SP
            Dim dt As DataTable = ObtenDataSet().Tables(0)
            Dim dr As DataRow
            Dim lista As New List(Of PeriodoEntrega)
            Dim obj As PeriodoEntrega
            For i As Integer = 0 To dt.Rows.Count - 1
                dr = dt.Rows(i)
                ' CType throws InvalidCastException on a DBNull value, so every one of these five
                ' columns, Fum included, must be non-null in each returned row.
                obj = New PeriodoEntrega(CType(dr("idEmpresa"), String),
                                         CType(dr("idSucursal"), String),
                                         CType(dr("cantidadHoras"), Integer),
                                         CType(dr("usuario"), String),
                                         CType(dr("Fum"), Date))
                lista.Add(obj)
            Next i

            ' Devuelve el resultado 
            Return lista
        End Function
        ''' <summary>
        ''' Saves a whole batch of delivery periods in one procedure call: each list item becomes
        ''' one row of the table parameter. It returns the Boolean from EjecutaObtenSalida and
        ''' passes msgSalida to it by reference for the message. An empty list still calls the
        ''' procedure, with an empty table.
        ''' </summary>
        Public Function PeriodoEntregaGuarda(ByRef lista As List(Of PeriodoEntrega), ByRef msgSalida As String) As Boolean
            Dim dt As DataTable = DataTablePeriodoEntrega()
            Dim dr As DataRow = Nothing
            Dim obj As PeriodoEntrega = Nothing

            For i As Integer = 0 To lista.Count - 1
                ' NewRow only gives a row shaped like the table; the row is not part of the table
                ' until Rows.Add, so skipping that call would drop the item without any error.
                dr = dt.NewRow()
                obj = lista(i)
                dr("idEmpresa") = obj.IdEmpresa
                dr("idSucursal") = obj.IdSucursal
                dr("cantidadHoras") = obj.CantidadHoras
                dr("usuario") = obj.Usuario
                dr("Fum") = obj.Fum
                dt.Rows.Add(dr)
            Next i

            ' The table is built before the command is created. Its parameters are added only
            ' after CreaSp, which builds the command they attach to.
            ' Construir el objeto SqlCommand()
            CreaSp("regrep.PeriodosEntregaGuarda")
            ' Parámetros de entrada
            ' @ParTabPeriodoEntrega
            AnadeParametroInput("@ParTabPeriodoEntrega", dt)
            ' Parámetros de salida
            AnadeParametrosSalida()
            ' Devuelve el resultado
            Return EjecutaObtenSalida(msgSalida)
        End Function
        Public Function AbcSkillsMedidas(ByRef tipo As String, ByRef nombre As String, ByVal inactivos As Boolean) As DataTable
            ' Construir el objeto SqlCommand()
            CreaSp("regrep.MedidaSkillCarga")
            ' Parámetros de entrada
            ' @ParCadBusqueda
            AnadeParametroInput("@ParCadBusqueda", tipo)
            ' @ParCadNombre
            AnadeParametroInput("@ParCadNombre", nombre)
            ' @ParBitInactivos
            AnadeParametroInput("@ParBitInactivos", inactivos)

            ' Obtiene resultado
            Return ObtenDataSet.Tables(0)
        End Function
        ''' <summary>
        ''' Loads one skill by its renglon key from the first row of the first result table; no rows
        ''' makes Rows(0) throw, and any extra rows are ignored.
        ''' </summary>
        Public Function SkillCarga(ByVal renglon As Integer) As Skill
            ' Nombre del procedimiento almacenado

            ' Crea el procedimiento almacenado
            CreaSp("regrep.SkillCarga")

            ' Parámetro de entrada
            ' @ParIntRenglon
            AnadeParametroInput("@ParIntRenglon", renglon)
            Dim dt As DataTable = ObtenDataSet().Tables(0)
            Dim dr As DataRow = Nothing
            dr = dt.Rows(0)
            ' Integer.Parse, Date.Parse and Boolean.Parse go through the value's string form, so a
            ' DBNull in any of those columns throws, while ToString turns a null text column into
            ' an empty string.
            Return New Skill() With {
                .Renglon = Integer.Parse(dr("renglon")),
                .Nombre = dr("nombre").ToString(),
                .Descripcion = dr("descripcion").ToString(),
                .Usuario = dr("usuario").ToString(),
                .Fum = Date.Parse(dr("Fum")),
                .Activo = Boolean.Parse(dr("activo")),
                .Eliminado = Boolean.Parse(dr("eliminado"))
            }
        End Function
        Public Function SkillActualiza(ByRef sk As Skill, ByRef msgSalida As String) As Boolean
            Dim dt As DataTable = DataTableSkill()
            ' Building the row does not touch the command, so it can come before CreaSp; only the
            ' parameter calls must follow CreaSp.
            SkillToDataTable(sk, dt)
            CreaSp("regrep.SkillActualiza")

            AnadeParametroInput("@ParTabInfo", dt)
            AnadeParametrosSalida()

            Return EjecutaObtenSalida(msgSalida)
        End Function

        ''' <summary>
        ''' Follows the same pattern as SkillCarga, for measures. valorMaximo and the two limits are
        ''' not read here, so those properties keep their defaults, and a null flag or date column
        ''' makes its Parse throw.
        ''' </summary>
        Public Function MedidaCarga(ByVal renglon As Integer) As Medida
            ' Nombre del procedimiento almacenado

            ' Crea el procedimiento almacenado
            CreaSp("regrep.MedidaCarga")

            ' Parámetro de entrada
            ' @ParIntRenglon
            AnadeParametroInput("@ParIntRenglon", renglon)
            Dim dt As DataTable = ObtenDataSet().Tables(0)
            Dim dr As DataRow = Nothing
            dr = dt.Rows(0)

            ' Regresa el resultado del SP
            Return New Medida() With {
                .Renglon = Integer.Parse(dr("renglon")),
                .Nombre = dr("nombre").ToString(),
                .Descripcion = dr("descripcion").ToString(),
                .Activo = Boolean.Parse(dr("activo")),
                .Eliminado = Boolean.Parse(dr("eliminado")),
                .Usuario = dr("usuario").ToString(),
                .Fum = Date.Parse(dr("Fum")),
                .IncluirSiempre = Boolean.Parse(dr("incluirSiempre")),
                .Modificable = Boolean.Parse(dr("modificable")),
                .PuedeConversion = Boolean.Parse(dr("puedeConversion"))
            }
        End Function

        Public Function MedidaActualiza(ByRef m As Medida, ByRef msgSalida As String) As Boolean
            Dim dt As DataTable = DataTableMedida()
            MedidaToDataTable(m, dt)
            CreaSp("regrep.MedidaActualiza")

            AnadeParametroInput("@ParTabInfo", dt)
            AnadeParametrosSalida()

            Return EjecutaObtenSalida(msgSalida)
        End Function
#Region "Estructuras"
        ''' <summary>
        ''' Defines the skill row shape shared by SkillActualiza, VehiculoActualiza and
        ''' VehiculosRentaRegistraActualiza. Column order must stay as listed, because a DataTable
        ''' sent as a table-valued parameter is matched to the server's table type by position, not
        ''' by name.
        ''' </summary>
        Private Function DataTableSkill() As DataTable
            Dim dt As New DataTable()
            dt.Columns.Add("renglon", GetType(Integer))
            dt.Columns.Add("nombre", GetType(String))
            dt.Columns.Add("descripcion", GetType(String))
            dt.Columns.Add("usuario", GetType(String))
            dt.Columns.Add("Fum", GetType(Date))
            dt.Columns.Add("activo", GetType(Boolean))
            dt.Columns.Add("eliminado", GetType(Boolean))
            Return dt
        End Function
        ''' <summary>
        ''' Adds the skill as a new row of dt; the caller sees the row because the DataTable object
        ''' itself is changed.
        ''' </summary>
        Private Sub SkillToDataTable(ByRef sk As Skill, ByRef dt As DataTable)
            Dim dr As DataRow = dt.NewRow()
            dr("renglon") = sk.Renglon
            dr("nombre") = sk.Nombre
            dr("descripcion") = sk.Descripcion
            dr("usuario") = sk.Usuario
            dr("Fum") = sk.Fum
            dr("activo") = sk.Activo
            dr("eliminado") = sk.Eliminado
            dt.Rows.Add(dr)
        End Sub
        ''' <summary>
        ''' Defines the measure row shape, shared by full measure updates and by the vehicle
        ''' assignment saves; those callers fill only some columns, and the rest go to the server as
        ''' DBNull.
        ''' </summary>
        Private Function DataTableMedida() As DataTable
            Dim dt As New DataTable()
            dt.Columns.Add("renglon", GetType(Integer))
            dt.Columns.Add("nombre", GetType(String))
            dt.Columns.Add("descripcion", GetType(String))
            dt.Columns.Add("activo", GetType(Boolean))
            dt.Columns.Add("eliminado", GetType(Boolean))
            dt.Columns.Add("usuario", GetType(String))
            dt.Columns.Add("valorMaximo", GetType(Decimal))
            dt.Columns.Add("Fum", GetType(Date))
            dt.Columns.Add("incluirSiempre", GetType(Boolean))
            dt.Columns.Add("modificable", GetType(Boolean))
            dt.Columns.Add("puedeConversion", GetType(Boolean))
            dt.Columns.Add("limiteInferior", GetType(Decimal))
            dt.Columns.Add("limiteSuperior", GetType(Decimal))
            Return dt
        End Function
        ''' <summary>
        ''' Fills every column except valorMaximo, which stays DBNull; the limit columns always
        ''' receive 0.0, which the Decimal columns convert on assignment.
        ''' </summary>
        Private Sub MedidaToDataTable(ByRef m As Medida, ByRef dt As DataTable)
            Dim dr As DataRow = dt.NewRow()
            dr("renglon") = m.Renglon
            dr("nombre") = m.Nombre
            dr("descripcion") = m.Descripcion
            dr("activo") = m.Activo
            dr("eliminado") = m.Eliminado
            dr("usuario") = m.Usuario
            dr("Fum") = m.Fum
            dr("incluirSiempre") = m.IncluirSiempre
            dr("modificable") = m.Modificable
            dr("puedeConversion") = m.PuedeConversion
            dr("limiteInferior") = 0.0
            dr("limiteSuperior") = 0.0
            dt.Rows.Add(dr)
        End Sub
        ''' <summary>
        ''' Schedule rows carry start and end times as strings, exactly as VentanaTiempo holds them;
        ''' no time parsing or validation happens here.
        ''' </summary>
        Private Function DataTableHorario() As DataTable
            Dim dt As New DataTable()
            dt.Columns.Add("horaInicio", GetType(String))
            dt.Columns.Add("horaFin", GetType(String))
            Return dt
        End Function

        ''' <summary>
        ''' Column order matches the argument order of the PeriodoEntrega constructor used in
        ''' PeriodoEntregaCarga: company, branch, hours, user, Fum.
        ''' </summary>
        Private Function DataTablePeriodoEntrega() As DataTable
            Dim dt As New DataTable()
            dt.Columns.Add("idEmpresa", GetType(String))
            dt.Columns.Add("idSucursal", GetType(String))
            dt.Columns.Add("cantidadHoras", GetType(Integer))
            dt.Columns.Add("usuario", GetType(String))
            dt.Columns.Add("Fum", GetType(Date))
            Return dt
        End Function
#End Region

#Region "Vehiculo"
        ''' <summary>
        ''' Loads a fleet vehicle and its assignments from four result sets, which must arrive in
        ''' this order: vehicle data, schedules, measures, skills. The vehicle row is required,
        ''' since Rows(0) throws when it is missing, while the three child tables may be empty.
        ''' </summary>
        Public Function VehiculoCarga(ByRef idActf As Integer) As VehiculoReparto
            ' Nombre del procedimiento almacenado

            ' Crea el procedimiento almacenado
            CreaSp("acf.RepartoVehiculoCarga")

            ' Parámetro de entrada
            ' @ParIntId
            AnadeParametroInput("@ParIntId", idActf)
            Dim dsDatos As DataSet = ObtenDataSet()
            Dim dtVehiculo As DataTable = dsDatos.Tables(0)
            Dim dtHorarios As DataTable = dsDatos.Tables(1)
            Dim dtMedidas As DataTable = dsDatos.Tables(2)
            Dim dtSkills As DataTable = dsDatos.Tables(3)
            Dim dr As DataRow = Nothing
            dr = dtVehiculo.Rows(0)
            Dim vehi As New VehiculoReparto()
            ' Each Parse throws on DBNull, so ID_ActF, rendimiento, idDomicilio and
            ' esVehiculoReparto must always be filled for the vehicle.
            vehi.Id = Integer.Parse(dr("ID_ActF"))
            vehi.Rendimiento = Decimal.Parse(dr("rendimiento"))
            vehi.IdDomicilio = Long.Parse(dr("idDomicilio"))
            vehi.EsVehiculoReparto = Boolean.Parse(dr("esVehiculoReparto"))
            Dim vigencia As VentanaTiempo
            For i As Integer = 0 To dtHorarios.Rows.Count - 1
                dr = dtHorarios.Rows(i)
                ' Schedules are handed to AnadeHorario in result order, so their order is whatever
                ' the procedure returns.
                vigencia = New VentanaTiempo()
                vigencia.HoraInicio = dr("horaInicio").ToString()
                vigencia.HoraFin = dr("horaFin").ToString()
                vehi.AnadeHorario(vigencia)
            Next i
            Dim medida As Medida
            For i As Integer = 0 To dtMedidas.Rows.Count - 1
                dr = dtMedidas.Rows(i)
                ' Measures here carry only the assignment fields (key, name, maximum and audit
                ' data); the user comes from usuarioFum, not usuario as in MedidaCarga.
                medida = New Medida()
                medida.Renglon = Integer.Parse(dr("renglon"))
                medida.Nombre = dr("nombre").ToString()
                medida.ValorMaximo = Decimal.Parse(dr("valorMaximo"))
                medida.Fum = Date.Parse(dr("Fum"))
                medida.Usuario = dr("usuarioFum").ToString()
                vehi.AnadeMedida(medida)
            Next i
            Dim skill As Skill
            For i As Integer = 0 To dtSkills.Rows.Count - 1
                dr = dtSkills.Rows(i)
                ' Skill assignments bring only key, name, active flag and audit data, with the
                ' user from usuarioFum; descripcion and eliminado are never set here.
                skill = New Skill()
                skill.Renglon = Integer.Parse(dr("renglon"))
                skill.Nombre = dr("nombre").ToString()
                skill.Activo = Boolean.Parse(dr("activo"))
                skill.Fum = Date.Parse(dr("Fum"))
                skill.Usuario = dr("usuarioFum").ToString()
                vehi.AnadeSkill(skill)
            Next i
            Return vehi
        End Function
        ''' <summary>
        ''' Saves a fleet vehicle with its full schedule, measure and skill lists in one procedure
        ''' call: each list becomes a table parameter, and the scalar fields go as separate
        ''' parameters. For example, a vehicle with 2 schedules, 3 measures and 1 skill sends tables
        ''' of 2, 3 and 1 rows, and an empty list sends an empty table.
        ''' </summary>
        Public Function VehiculoActualiza(ByRef v As VehiculoReparto, ByRef msgSalida As String) As Boolean
            ' Los parámetros de entrada se declaran en el procedimiento almacenado
            Dim dthorarios As DataTable = DataTableHorario()
            Dim dtmedida As DataTable = DataTableMedida()
            Dim dtSkill As DataTable = DataTableSkill()
            Dim dr As DataRow = Nothing
            For i As Integer = 0 To v.Horarios.Count - 1
                dr = dthorarios.NewRow()
                dr("horaInicio") = v.Horarios(i).HoraInicio
                dr("horaFin") = v.Horarios(i).HoraFin
                dthorarios.Rows.Add(dr)
            Next i

            ' Only renglon, valorMaximo, Fum and usuario are filled; the other columns of the
            ' shared measure shape go to the server as DBNull.
            For i As Integer = 0 To v.Medidas.Count - 1
                dr = dtmedida.NewRow()
                dr("renglon") = v.Medidas(i).Renglon
                dr("valorMaximo") = v.Medidas(i).ValorMaximo
                dr("Fum") = v.Medidas(i).Fum
                dr("usuario") = v.Medidas(i).Usuario
                dtmedida.Rows.Add(dr)
            Next i

            ' Likewise, only renglon, activo, Fum and usuario are set for each skill row.
            For i As Integer = 0 To v.Skills.Count - 1
                dr = dtSkill.NewRow()
                dr("renglon") = v.Skills(i).Renglon
                dr("activo") = v.Skills(i).Activo
                dr("Fum") = v.Skills(i).Fum
                dr("usuario") = v.Skills(i).Usuario
                dtSkill.Rows.Add(dr)
            Next i

            ' Nombre del procedimiento almacenado

            CreaSp("acf.RepartoVehiculoActualiza")
            AnadeParametroInput("@ParIntId", v.Id)
            AnadeParametroInput("@ParNumRendimiento", v.Rendimiento)
            AnadeParametroInput("@ParIntDomicilio", v.IdDomicilio)
            AnadeParametroInput("@ParBitReparto", v.EsVehiculoReparto)
            AnadeParametroInput("@ParTabHorarios", dthorarios)
            AnadeParametroInput("@ParTabMedida", dtmedida)
            AnadeParametroInput("@ParTabSkill", dtSkill)
            ' The acting user comes from the NetVariables global rather than from the vehicle
            ' object, so that global has to hold the user when this runs.
            AnadeParametroInput("@ParCadUsuario", NetVariables.Glb_Id_Usuario)
            AnadeParametrosSalida()
            Return EjecutaObtenSalida(msgSalida)

        End Function


        ''' <summary>
        ''' Returns the whole DataSet so the caller can bind each filter list to its own table; the
        ''' procedure decides how many tables there are and in what order.
        ''' </summary>
        Public Function VehiculoFiltros(ByRef usuario As String, ByRef empresa As String) As DataSet
            ' Construir el objeto SqlCommand()
            CreaSp("acf.RepartoVehiculoFiltros")
            ' Parámetros de entrada
            ' @ParCadUsuario
            AnadeParametroInput("@ParCadUsuario", usuario)
            ' @ParCadEmpresa
            AnadeParametroInput("@ParCadEmpresa", empresa)
            ' Obtiene el resultado
            Return ObtenDataSet()
        End Function
#End Region

#Region "Motivo Entrega Urgente"
        ''' <summary>
        ''' Loads urgent-delivery reasons. With esCombo True, only id and descripcion are read, for
        ''' a selection list; otherwise the audit fields and activo are filled as well. A result
        ''' with no rows raises an exception with a Mensajes text instead of returning an empty
        ''' list.
        ''' </summary>
        Public Function MotivosEntrega(ByVal esCombo As Boolean) As List(Of MotivoEntregaUrgente)
            ' Construir el objeto SqlCommand()
            CreaSp("regrep.MotivosEntregaUrgenteAbc")
            ' Parámetros de entrada
            ' @ParBitModoCombo
            AnadeParametroInput("@ParBitModoCombo", esCombo)
            Dim lst As New List(Of MotivoEntregaUrgente)()
            Dim dt As DataTable = ObtenDataSet().Tables(0)
            If dt.Rows.Count = 0 Then
                Throw New Exception(Mensajes.ObtenerMensaje(""))
            End If
            Dim dr As DataRow = Nothing
            Dim obj As MotivoEntregaUrgente = Nothing
            For i As Integer = 0 To dt.Rows.Count - 1
                dr = dt.Rows(i)
                obj = New MotivoEntregaUrgente(Integer.Parse(dr("id")), dr("descripcion").ToString())
                ' Outside combo mode these three columns are parsed, so a DBNull in Fum or activo
                ' throws; in combo mode they are never read and keep whatever the constructor gave
                ' them.
                If Not esCombo Then
                    obj.Fum = Date.Parse(dr("Fum"))
                    obj.Usuario = dr("usuario").ToString()
                    obj.Activo = Boolean.Parse(dr("activo"))
                End If
                lst.Add(obj)
            Next i
            Return lst
        End Function
        Public Function MotivoEntregaGuarda(ByRef m As MotivoEntregaUrgente, ByRef msgSalida As String) As Boolean
            CreaSp("regrep.MotivosEntregaUrgenteGuarda")
            ' Parámetros de entrada
            ' @ParIntId
            If m.Id > 0 Then
                AnadeParametroInput("@ParIntId", m.Id)
            End If
            ' @ParCadDescripcion
            AnadeParametroInput("@ParCadDescripcion", m.Descripcion)
            ' @ParDatFum
            AnadeParametroInput("@ParDatFum", m.Fum)
            ' @ParCadUsuario
            AnadeParametroInput("@ParCadUsuario", m.Usuario)
            ' @ParBitActivo
            AnadeParametroInput("@ParBitActivo", m.Activo)
            ' Closes with the same pair as every save in this class: output parameters first, then
            ' EjecutaObtenSalida, which runs the command and returns the Boolean outcome.
            AnadeParametrosSalida()
            Return EjecutaObtenSalida(msgSalida)
        End Function
#End Region

#Region "Renta de Vehículos"
        ''' <summary>
        ''' Has the same shape as VehiculoFiltros, on the rented-vehicle procedure: the full DataSet
        ''' of filter tables is returned as is.
        ''' </summary>
        Public Function VehiculosRentaFiltros(ByRef usuario As String, ByRef empresa As String) As DataSet
            ' Construir el objeto SqlCommand()
            CreaSp("regrep.VehiculosRentaFiltros")
            ' Parámetros de entrada
            ' @ParCadUsuario
            AnadeParametroInput("@ParCadUsuario", usuario)
            ' @ParCadEmpresa
            AnadeParametroInput("@ParCadEmpresa", empresa)
            ' Obtiene el resultado
            Return ObtenDataSet()
        End Function
        ''' <summary>
        ''' Lists rented vehicles for one company, branch and provider, returning the first result
        ''' table without mapping it to objects.
        ''' </summary>
        Public Function VehiculosRenta(ByRef empresa As String, ByRef sucursal As String, ByRef proveedor As Integer, ByRef usuario As String) As DataTable
            ' Construir el objeto SqlCommand()
            CreaSp("regrep.VehiculoRentaAbc")
            ' Parámetros de entrada
            ' @ParCadEmpresa
            AnadeParametroInput("@ParCadEmpresa", empresa)
            ' @ParCadSucursal
            AnadeParametroInput("@ParCadSucursal", sucursal)
            ' @ParIntProveedor
            AnadeParametroInput("@ParIntProveedor", proveedor)
            ' @ParCadUsuario
            AnadeParametroInput("@ParCadUsuario", usuario)
            ' Obtiene el resultado
            Return ObtenDataSet.Tables(0)
        End Function
        ''' <summary>
        ''' Loads one rental vehicle from four result sets, in this order: vehicle, measures,
        ''' skills, rental periods. An empty vehicle table throws with a Mensajes text, while the
        ''' other three tables may be empty.
        ''' </summary>
        Public Function VehiculoRentaCarga(ByVal idRenta As Integer) As VehiculoRenta
            ' Nombre del procedimiento almacenado
            CreaSp("regrep.VehiculoRentaCarga")
            ' Parámetro de entrada
            ' @ParIntRenta
            AnadeParametroInput("@ParIntRenta", idRenta)
            Dim dsDatos As DataSet = ObtenDataSet()
            Dim dtRenta As DataTable = dsDatos.Tables(0)
            Dim dtMedidas As DataTable = dsDatos.Tables(1)
            Dim dtSkills As DataTable = dsDatos.Tables(2)
            Dim dtperiodo As DataTable = dsDatos.Tables(3)
            Dim dr As DataRow = Nothing
            If dtRenta.Rows.Count = 0 Then
                Throw New Exception(Mensajes.ObtenerMensaje(""))
            End If
            Dim vh As New VehiculoRenta()
            dr = dtRenta.Rows(0)
            vh.Id = Integer.Parse(dr("idVehiculo"))
            vh.Empresa = dr("idEmpresa").ToString()
            vh.Sucursal = dr("sucursal").ToString()
            vh.Placas = dr("placas").ToString()
            vh.Activo = dr("activo")
            vh.IdProveedor = Integer.Parse(dr("proveedor"))
            vh.IdEmpleado = Integer.Parse(dr("idEmpleado")).ToString()
            Dim med As Medida
            For i As Integer = 0 To dtMedidas.Rows.Count - 1
                dr = dtMedidas.Rows(i)
                med = New Medida()
                med.Renglon = Integer.Parse(dr("renglon"))
                med.Nombre = dr("nombre").ToString()
                med.ValorMaximo = Decimal.Parse(dr("valorMaximo"))
                med.Fum = Date.Parse(dr("Fum"))
                med.Usuario = dr("usuarioFum").ToString()
                vh.Medidas.Add(med)
            Next i
            Dim sk As Skill
            For i As Integer = 0 To dtSkills.Rows.Count - 1
                dr = dtSkills.Rows(i)
                sk = New Skill()
                sk.Renglon = Integer.Parse(dr("renglon"))
                sk.Nombre = dr("nombre").ToString()
                sk.Activo = dr("activo")
                sk.Fum = Date.Parse(dr("Fum"))
                sk.Usuario = dr("usuarioFum").ToString()
                vh.Skills.Add(sk)
            Next i

            Dim periodo As VehiculoRentaPeriodo
            For i As Integer = 0 To dtperiodo.Rows.Count - 1
                dr = dtperiodo.Rows(i)
                periodo = New VehiculoRentaPeriodo()
                periodo.IdVehiculo = Integer.Parse(dr("idVehiculo"))
                periodo.IdRenta = Integer.Parse(dr("idRenta"))
                periodo.FechaInicioRenta = Date.Parse(dr("fechaInicioRenta"))
                ' A period whose fechaFinRenta is null is given tomorrow as its end date at load
                ' time; for example, loaded on day D, it shows D+1.
                Dim fechaFin As Date = Date.Today.AddDays(1)
                If Not IsDBNull(dr("fechaFinRenta")) Then fechaFin = Date.Parse(dr("fechaFinRenta"))
                periodo.FechaFinRenta = fechaFin
                periodo.OrdenCompra = dr("ordenCompra").ToString()
                vh.Rentas.Add(periodo)
            Next i
            Return vh
        End Function
        Public Function VehiculosRentaRegistraActualiza(ByRef vh As VehiculoRenta, ByRef folioVehiculo As Integer, ByRef msgSalida As String) As Boolean
            CreaSp("regrep.VehiculosRentaRegistraActualiza")
            ' @ParIntIdVehiculo
            AnadeParametroInput("@ParIntIdVehiculo", vh.Id)
            ' @ParCadEmpresa
            AnadeParametroInput("@ParCadEmpresa", vh.Empresa)
            ' @ParCadSucursal
            AnadeParametroInput("@ParCadSucursal", vh.Sucursal)
            ' @ParCadPlacas
            AnadeParametroInput("@ParCadPlacas", vh.Placas)
            ' @ParIntProveedor
            AnadeParametroInput("@ParIntProveedor", vh.IdProveedor)
            ' @ParCadUsuario
            ' This save uses the Glb_Usuario global, while the fleet vehicle save uses
            ' Glb_Id_Usuario.
            AnadeParametroInput("@ParCadUsuario", NetVariables.Glb_Usuario)
            ' @ParIntEmpleado
            AnadeParametroInput("@ParIntEmpleado", vh.IdEmpleado)
            ' TVP con información de Skills
            Dim dtSkill As DataTable = DataTableSkill()
            Dim dtMedida As DataTable = DataTableMedida()
            Dim dr As DataRow = Nothing
            Dim sk As Skill = Nothing
            ' Skill rows here carry only renglon, activo and Fum, and usuario stays DBNull, unlike
            ' in VehiculoActualiza.
            For i As Integer = 0 To vh.Skills.Count - 1
                dr = dtSkill.NewRow()
                sk = vh.Skills(i)
                dr("renglon") = sk.Renglon
                dr("activo") = sk.Activo
                dr("Fum") = sk.Fum
                dtSkill.Rows.Add(dr)
            Next i
            Dim m As Medida = Nothing
            ' Measure rows carry only renglon, valorMaximo and Fum; every other column of the
            ' shared shape goes as DBNull.
            For i As Integer = 0 To vh.Medidas.Count - 1
                dr = dtMedida.NewRow()
                m = vh.Medidas(i)
                dr("renglon") = m.Renglon
                dr("valorMaximo") = m.ValorMaximo
                dr("Fum") = m.Fum
                dtMedida.Rows.Add(dr)
            Next i
            ' @ParTabSkills
            AnadeParametroInput("@ParTabSkills", dtSkill)

            ' @ParTabMedidas
            AnadeParametroInput("@ParTabMedidas", dtMedida)
            AnadeParametroOutput("@ParIntFolioVehiculo", SqlDbType.Int, 2)
            AnadeParametrosSalida()
            Dim resultado As Boolean = EjecutaObtenSalida(msgSalida)
            ' The folio is read only after EjecutaObtenSalida has executed the command, because
            ' before that the output parameter holds no value. It is read whether the result is
            ' True or False, and a null folio makes Integer.Parse throw.
            folioVehiculo = Integer.Parse(Cm.Parameters("@ParIntFolioVehiculo").Value)
            Return resultado
        End Function
        ''' <summary>
        ''' Sends the vehicle id and rental date to regrep.VehiculoRentaActiva; the result and the
        ''' message come only from EjecutaObtenSalida.
        ''' </summary>
        Public Function VehiculoRentaActiva(ByRef idVehiculo As Integer, ByRef fecha As Date, ByRef msgSalida As String) As Boolean
            CreaSp("regrep.VehiculoRentaActiva")
            ' @ParIntIdVehiculo
            AnadeParametroInput("@ParIntIdVehiculo", idVehiculo)
            ' @ParDatFechaRenta
            AnadeParametroInput("@ParDatFechaRenta", fecha)
            AnadeParametrosSalida()
            Return EjecutaObtenSalida(msgSalida)
        End Function
        ''' <summary>
        ''' Sends the end date and purchase-order text for the vehicle to
        ''' regrep.VehiculosRentaDesactiva and returns its outcome.
        ''' </summary>
        Public Function VehiculoRentaDesactiva(ByRef idVehiculo As Integer, ByRef fechaFin As Date, ByRef ordenCompra As String, ByRef msgSalida As String) As Boolean
            CreaSp("regrep.VehiculosRentaDesactiva")
            ' @ParIntIdVehiculo
            AnadeParametroInput("@ParIntIdVehiculo", idVehiculo)
            ' @ParDatFechaRentaFin
            AnadeParametroInput("@ParDatFechaRentaFin", fechaFin)
            ' @ParCadOrdenCompra
            AnadeParametroInput("@ParCadOrdenCompra", ordenCompra)
            AnadeParametrosSalida()
            Return EjecutaObtenSalida(msgSalida)
        End Function
        ''' <summary>
        ''' Updates an existing rental period keyed by IdRenta. A period whose end date was
        ''' defaulted by VehiculoRentaCarga and left unchanged is sent with that defaulted date as a
        ''' real end date.
        ''' </summary>
        Public Function VehiculoRentaPeriodoActualiza(ByRef periodo As VehiculoRentaPeriodo, ByRef msgSalida As String) As Boolean
            CreaSp("regrep.VehiculosRentaPeriodoActualiza")
            ' @ParIntPeriodo
            AnadeParametroInput("@ParIntPeriodo", periodo.IdRenta)
            ' @ParDatFechaInicioRenta
            AnadeParametroInput("@ParDatFechaInicioRenta", periodo.FechaInicioRenta)
            ' @ParDatFechaFinRenta
            AnadeParametroInput("@ParDatFechaFinRenta", periodo.FechaFinRenta)
            ' @ParCadOrdenCompra
            AnadeParametroInput("@ParCadOrdenCompra", periodo.OrdenCompra)
            AnadeParametrosSalida()
            Return EjecutaObtenSalida(msgSalida)
        End Function
        ''' <summary>
        ''' Searches rental purchase orders by user, company, branch, concept text and a start and
        ''' end date, returning the first result table unmapped.
        ''' </summary>
        Public Function VehiculoRentaBuscaOC(ByRef usuario As String, ByRef empresa As String, ByRef sucursal As String, ByRef concepto As String, ByRef fechaInic As Date, ByRef fechaFin As Date) As DataTable
            CreaSp("regrep.VehiculosRentaBuscaOC")

            ' @ParCadUsuario
            AnadeParametroInput("@ParCadUsuario", usuario)

            ' @ParCadEmpresa
            AnadeParametroInput("@ParCadEmpresa", empresa)

            ' @ParCadSucursal
            AnadeParametroInput("@ParCadSucursal", sucursal)

            ' @ParCadConcepto
            AnadeParametroInput("@ParCadConcepto", concepto)

            ' @ParDatFechaIni
            AnadeParametroInput("@ParDatFechaIni", fechaInic)

            ' @ParDatFechaFin
            AnadeParametroInput("@ParDatFechaFin", fechaFin)

            Return ObtenDataSet().Tables(0)
        End Function
#End Region

    End Class
End Namespace
