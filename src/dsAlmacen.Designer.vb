'------------------------------------------------------------------------------
' Typed DataSet dsAlmacen: the report tables that the forms fill row by row and hand to
' the report. Written in the form of the DataSet designer's generated code, with the
' tables and columns (and their types) that the files set and read by name.
'------------------------------------------------------------------------------
Option Strict Off
Option Explicit On

<Global.System.Serializable(), Global.System.ComponentModel.DesignerCategoryAttribute("code"), Global.System.Xml.Serialization.XmlRootAttribute("dsAlmacen")>
Partial Public Class dsAlmacen
    Inherits Global.System.Data.DataSet

    Private tabledtRel_Doc_Fac_Alm As dtRel_Doc_Fac_AlmDataTable

    Public Sub New()
        MyBase.New
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub

    <Global.System.ComponentModel.Browsable(False)>
    Public ReadOnly Property dtRel_Doc_Fac_Alm() As dtRel_Doc_Fac_AlmDataTable
        Get
            Return Me.tabledtRel_Doc_Fac_Alm
        End Get
    End Property

    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As dsAlmacen = CType(MyBase.Clone, dsAlmacen)
        cln.InitVars
        Return cln
    End Function

    Friend Sub InitVars()
        Me.tabledtRel_Doc_Fac_Alm = CType(MyBase.Tables("dtRel_Doc_Fac_Alm"), dtRel_Doc_Fac_AlmDataTable)
        If (Not (Me.tabledtRel_Doc_Fac_Alm) Is Nothing) Then
            Me.tabledtRel_Doc_Fac_Alm.InitVars
        End If
    End Sub

    Private Sub InitClass()
        Me.DataSetName = "dsAlmacen"
        Me.EnforceConstraints = True
        Me.tabledtRel_Doc_Fac_Alm = New dtRel_Doc_Fac_AlmDataTable()
        MyBase.Tables.Add(Me.tabledtRel_Doc_Fac_Alm)
    End Sub

    <Global.System.Serializable()>
    Partial Public Class dtRel_Doc_Fac_AlmDataTable
        Inherits Global.System.Data.TypedTableBase(Of dtRel_Doc_Fac_AlmRow)

        Public Sub New()
            MyBase.New
            Me.TableName = "dtRel_Doc_Fac_Alm"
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

        Default Public ReadOnly Property Item(ByVal index As Integer) As dtRel_Doc_Fac_AlmRow
            Get
                Return CType(Me.Rows(index), dtRel_Doc_Fac_AlmRow)
            End Get
        End Property

        Public Overloads Sub AdddtRel_Doc_Fac_AlmRow(ByVal row As dtRel_Doc_Fac_AlmRow)
            Me.Rows.Add(row)
        End Sub

        Public Function NewdtRel_Doc_Fac_AlmRow() As dtRel_Doc_Fac_AlmRow
            Return CType(Me.NewRow, dtRel_Doc_Fac_AlmRow)
        End Function

        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As dtRel_Doc_Fac_AlmDataTable = CType(MyBase.Clone, dtRel_Doc_Fac_AlmDataTable)
            cln.InitVars
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New dtRel_Doc_Fac_AlmDataTable()
        End Function

        Friend Sub InitVars()
        End Sub

        Private Sub InitClass()
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New dtRel_Doc_Fac_AlmRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(dtRel_Doc_Fac_AlmRow)
        End Function

    End Class

    Partial Public Class dtRel_Doc_Fac_AlmRow
        Inherits Global.System.Data.DataRow

        Private tabledtRel_Doc_Fac_Alm As dtRel_Doc_Fac_AlmDataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tabledtRel_Doc_Fac_Alm = CType(Me.Table, dtRel_Doc_Fac_AlmDataTable)
        End Sub

    End Class

End Class
