'------------------------------------------------------------------------------
' Typed DataSet dsSolicitudGastos: the report tables that the forms fill row by row and hand to
' the report. Written in the form of the DataSet designer's generated code, with the
' tables and columns (and their types) that the files set and read by name.
'------------------------------------------------------------------------------
Option Strict Off
Option Explicit On

<Global.System.Serializable(), Global.System.ComponentModel.DesignerCategoryAttribute("code"), Global.System.Xml.Serialization.XmlRootAttribute("dsSolicitudGastos")>
Partial Public Class dsSolicitudGastos
    Inherits Global.System.Data.DataSet

    Private tableSolicitudGastos As SolicitudGastosDataTable

    Public Sub New()
        MyBase.New
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub

    <Global.System.ComponentModel.Browsable(False)>
    Public ReadOnly Property SolicitudGastos() As SolicitudGastosDataTable
        Get
            Return Me.tableSolicitudGastos
        End Get
    End Property

    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As dsSolicitudGastos = CType(MyBase.Clone, dsSolicitudGastos)
        cln.InitVars
        Return cln
    End Function

    Friend Sub InitVars()
        Me.tableSolicitudGastos = CType(MyBase.Tables("SolicitudGastos"), SolicitudGastosDataTable)
        If (Not (Me.tableSolicitudGastos) Is Nothing) Then
            Me.tableSolicitudGastos.InitVars
        End If
    End Sub

    Private Sub InitClass()
        Me.DataSetName = "dsSolicitudGastos"
        Me.EnforceConstraints = True
        Me.tableSolicitudGastos = New SolicitudGastosDataTable()
        MyBase.Tables.Add(Me.tableSolicitudGastos)
    End Sub

    <Global.System.Serializable()>
    Partial Public Class SolicitudGastosDataTable
        Inherits Global.System.Data.TypedTableBase(Of SolicitudGastosRow)

        Public Sub New()
            MyBase.New
            Me.TableName = "SolicitudGastos"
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

        <Global.System.ComponentModel.Browsable(False)>
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As SolicitudGastosRow
            Get
                Return CType(Me.Rows(index), SolicitudGastosRow)
            End Get
        End Property

        Public Overloads Sub AddSolicitudGastosRow(ByVal row As SolicitudGastosRow)
            Me.Rows.Add(row)
        End Sub

        Public Function NewSolicitudGastosRow() As SolicitudGastosRow
            Return CType(Me.NewRow, SolicitudGastosRow)
        End Function

        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As SolicitudGastosDataTable = CType(MyBase.Clone, SolicitudGastosDataTable)
            cln.InitVars
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New SolicitudGastosDataTable()
        End Function

        Friend Sub InitVars()
        End Sub

        Private Sub InitClass()
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New SolicitudGastosRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(SolicitudGastosRow)
        End Function

    End Class

    Partial Public Class SolicitudGastosRow
        Inherits Global.System.Data.DataRow

        Private tableSolicitudGastos As SolicitudGastosDataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableSolicitudGastos = CType(Me.Table, SolicitudGastosDataTable)
        End Sub

    End Class

End Class
