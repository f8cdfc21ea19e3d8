'------------------------------------------------------------------------------
' Typed DataSet dsContabilidad: the report tables that the forms fill row by row and hand to
' the report. Written in the form of the DataSet designer's generated code, with the
' tables and columns (and their types) that the files set and read by name.
'------------------------------------------------------------------------------
Option Strict Off
Option Explicit On

<Global.System.Serializable(), Global.System.ComponentModel.DesignerCategoryAttribute("code"), Global.System.Xml.Serialization.XmlRootAttribute("dsContabilidad")>
Partial Public Class dsContabilidad
    Inherits Global.System.Data.DataSet

    Private tablerptPolizas As rptPolizasDataTable

    Public Sub New()
        MyBase.New
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub

    <Global.System.ComponentModel.Browsable(False)>
    Public ReadOnly Property rptPolizas() As rptPolizasDataTable
        Get
            Return Me.tablerptPolizas
        End Get
    End Property

    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As dsContabilidad = CType(MyBase.Clone, dsContabilidad)
        cln.InitVars
        Return cln
    End Function

    Friend Sub InitVars()
        Me.tablerptPolizas = CType(MyBase.Tables("rptPolizas"), rptPolizasDataTable)
        If (Not (Me.tablerptPolizas) Is Nothing) Then
            Me.tablerptPolizas.InitVars
        End If
    End Sub

    Private Sub InitClass()
        Me.DataSetName = "dsContabilidad"
        Me.EnforceConstraints = True
        Me.tablerptPolizas = New rptPolizasDataTable()
        MyBase.Tables.Add(Me.tablerptPolizas)
    End Sub

    <Global.System.Serializable()>
    Partial Public Class rptPolizasDataTable
        Inherits Global.System.Data.TypedTableBase(Of rptPolizasRow)

        Private columnEmpresa As Global.System.Data.DataColumn
        Private columnSucursal As Global.System.Data.DataColumn
        Private columnFecha As Global.System.Data.DataColumn
        Private columnPoliza As Global.System.Data.DataColumn
        Private columnSerie As Global.System.Data.DataColumn
        Private columnNumero As Global.System.Data.DataColumn
        Private columnUsuario As Global.System.Data.DataColumn
        Private columnConceptoPoliza As Global.System.Data.DataColumn
        Private columnReferencia As Global.System.Data.DataColumn
        Private columnRenglon As Global.System.Data.DataColumn
        Private columnid_cuentaCtb As Global.System.Data.DataColumn
        Private columnNombre As Global.System.Data.DataColumn
        Private columnConceptoDet As Global.System.Data.DataColumn
        Private columnDebe As Global.System.Data.DataColumn
        Private columnHaber As Global.System.Data.DataColumn

        Public Sub New()
            MyBase.New
            Me.TableName = "rptPolizas"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub

        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            Me.Namespace = table.Namespace
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub

        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub

        Public ReadOnly Property EmpresaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEmpresa
            End Get
        End Property

        Public ReadOnly Property SucursalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSucursal
            End Get
        End Property

        Public ReadOnly Property FechaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFecha
            End Get
        End Property

        Public ReadOnly Property PolizaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPoliza
            End Get
        End Property

        Public ReadOnly Property SerieColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSerie
            End Get
        End Property

        Public ReadOnly Property NumeroColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNumero
            End Get
        End Property

        Public ReadOnly Property UsuarioColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUsuario
            End Get
        End Property

        Public ReadOnly Property ConceptoPolizaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnConceptoPoliza
            End Get
        End Property

        Public ReadOnly Property ReferenciaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnReferencia
            End Get
        End Property

        Public ReadOnly Property RenglonColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRenglon
            End Get
        End Property

        Public ReadOnly Property id_cuentaCtbColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_cuentaCtb
            End Get
        End Property

        Public ReadOnly Property NombreColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNombre
            End Get
        End Property

        Public ReadOnly Property ConceptoDetColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnConceptoDet
            End Get
        End Property

        Public ReadOnly Property DebeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDebe
            End Get
        End Property

        Public ReadOnly Property HaberColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnHaber
            End Get
        End Property

        <Global.System.ComponentModel.Browsable(False)>
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As rptPolizasRow
            Get
                Return CType(Me.Rows(index), rptPolizasRow)
            End Get
        End Property

        Public Overloads Sub AddrptPolizasRow(ByVal row As rptPolizasRow)
            Me.Rows.Add(row)
        End Sub

        Public Function NewrptPolizasRow() As rptPolizasRow
            Return CType(Me.NewRow, rptPolizasRow)
        End Function

        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As rptPolizasDataTable = CType(MyBase.Clone, rptPolizasDataTable)
            cln.InitVars
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New rptPolizasDataTable()
        End Function

        Friend Sub InitVars()
            Me.columnEmpresa = MyBase.Columns("Empresa")
            Me.columnSucursal = MyBase.Columns("Sucursal")
            Me.columnFecha = MyBase.Columns("Fecha")
            Me.columnPoliza = MyBase.Columns("Poliza")
            Me.columnSerie = MyBase.Columns("Serie")
            Me.columnNumero = MyBase.Columns("Numero")
            Me.columnUsuario = MyBase.Columns("Usuario")
            Me.columnConceptoPoliza = MyBase.Columns("ConceptoPoliza")
            Me.columnReferencia = MyBase.Columns("Referencia")
            Me.columnRenglon = MyBase.Columns("Renglon")
            Me.columnid_cuentaCtb = MyBase.Columns("id_cuentaCtb")
            Me.columnNombre = MyBase.Columns("Nombre")
            Me.columnConceptoDet = MyBase.Columns("ConceptoDet")
            Me.columnDebe = MyBase.Columns("Debe")
            Me.columnHaber = MyBase.Columns("Haber")
        End Sub

        Private Sub InitClass()
            Me.columnEmpresa = New Global.System.Data.DataColumn("Empresa", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEmpresa)
            Me.columnSucursal = New Global.System.Data.DataColumn("Sucursal", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSucursal)
            Me.columnFecha = New Global.System.Data.DataColumn("Fecha", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFecha)
            Me.columnPoliza = New Global.System.Data.DataColumn("Poliza", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPoliza)
            Me.columnSerie = New Global.System.Data.DataColumn("Serie", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSerie)
            Me.columnNumero = New Global.System.Data.DataColumn("Numero", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNumero)
            Me.columnUsuario = New Global.System.Data.DataColumn("Usuario", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUsuario)
            Me.columnConceptoPoliza = New Global.System.Data.DataColumn("ConceptoPoliza", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnConceptoPoliza)
            Me.columnReferencia = New Global.System.Data.DataColumn("Referencia", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnReferencia)
            Me.columnRenglon = New Global.System.Data.DataColumn("Renglon", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRenglon)
            Me.columnid_cuentaCtb = New Global.System.Data.DataColumn("id_cuentaCtb", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_cuentaCtb)
            Me.columnNombre = New Global.System.Data.DataColumn("Nombre", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNombre)
            Me.columnConceptoDet = New Global.System.Data.DataColumn("ConceptoDet", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnConceptoDet)
            Me.columnDebe = New Global.System.Data.DataColumn("Debe", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDebe)
            Me.columnHaber = New Global.System.Data.DataColumn("Haber", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHaber)
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New rptPolizasRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(rptPolizasRow)
        End Function

    End Class

    Partial Public Class rptPolizasRow
        Inherits Global.System.Data.DataRow

        Private tablerptPolizas As rptPolizasDataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablerptPolizas = CType(Me.Table, rptPolizasDataTable)
        End Sub

        Public Property Empresa() As String
            Get
                Try
                    Return CType(Me(Me.tablerptPolizas.EmpresaColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Empresa' in table 'rptPolizas' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablerptPolizas.EmpresaColumn) = value
            End Set
        End Property

        Public Property Sucursal() As String
            Get
                Try
                    Return CType(Me(Me.tablerptPolizas.SucursalColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sucursal' in table 'rptPolizas' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablerptPolizas.SucursalColumn) = value
            End Set
        End Property

        Public Property Fecha() As String
            Get
                Try
                    Return CType(Me(Me.tablerptPolizas.FechaColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Fecha' in table 'rptPolizas' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablerptPolizas.FechaColumn) = value
            End Set
        End Property

        Public Property Poliza() As String
            Get
                Try
                    Return CType(Me(Me.tablerptPolizas.PolizaColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Poliza' in table 'rptPolizas' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablerptPolizas.PolizaColumn) = value
            End Set
        End Property

        Public Property Serie() As String
            Get
                Try
                    Return CType(Me(Me.tablerptPolizas.SerieColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Serie' in table 'rptPolizas' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablerptPolizas.SerieColumn) = value
            End Set
        End Property

        Public Property Numero() As String
            Get
                Try
                    Return CType(Me(Me.tablerptPolizas.NumeroColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Numero' in table 'rptPolizas' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablerptPolizas.NumeroColumn) = value
            End Set
        End Property

        Public Property Usuario() As String
            Get
                Try
                    Return CType(Me(Me.tablerptPolizas.UsuarioColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Usuario' in table 'rptPolizas' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablerptPolizas.UsuarioColumn) = value
            End Set
        End Property

        Public Property ConceptoPoliza() As String
            Get
                Try
                    Return CType(Me(Me.tablerptPolizas.ConceptoPolizaColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ConceptoPoliza' in table 'rptPolizas' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablerptPolizas.ConceptoPolizaColumn) = value
            End Set
        End Property

        Public Property Referencia() As String
            Get
                Try
                    Return CType(Me(Me.tablerptPolizas.ReferenciaColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Referencia' in table 'rptPolizas' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablerptPolizas.ReferenciaColumn) = value
            End Set
        End Property

        Public Property Renglon() As String
            Get
                Try
                    Return CType(Me(Me.tablerptPolizas.RenglonColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Renglon' in table 'rptPolizas' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablerptPolizas.RenglonColumn) = value
            End Set
        End Property

        Public Property id_cuentaCtb() As String
            Get
                Try
                    Return CType(Me(Me.tablerptPolizas.id_cuentaCtbColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'id_cuentaCtb' in table 'rptPolizas' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablerptPolizas.id_cuentaCtbColumn) = value
            End Set
        End Property

        Public Property Nombre() As String
            Get
                Try
                    Return CType(Me(Me.tablerptPolizas.NombreColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Nombre' in table 'rptPolizas' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablerptPolizas.NombreColumn) = value
            End Set
        End Property

        Public Property ConceptoDet() As String
            Get
                Try
                    Return CType(Me(Me.tablerptPolizas.ConceptoDetColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ConceptoDet' in table 'rptPolizas' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablerptPolizas.ConceptoDetColumn) = value
            End Set
        End Property

        Public Property Debe() As String
            Get
                Try
                    Return CType(Me(Me.tablerptPolizas.DebeColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Debe' in table 'rptPolizas' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablerptPolizas.DebeColumn) = value
            End Set
        End Property

        Public Property Haber() As String
            Get
                Try
                    Return CType(Me(Me.tablerptPolizas.HaberColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Haber' in table 'rptPolizas' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablerptPolizas.HaberColumn) = value
            End Set
        End Property

    End Class

End Class
