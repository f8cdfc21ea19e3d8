' Sets up the display and working tables for the advances form: it lays out the cells of the Grid
' control and builds the column schemas of two in-memory tables, dtRelCfdi for related-document
' links by UUID and dtAplicaciones for amounts applied to documents. Rows must be added to those
' tables only after CrearDtRel has run.
Imports Newtonsoft.Json
Imports System.Web
Imports System.Net.Mail

Partial Public Class frmAnticipos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The labels are public and WithEvents, so other code can reach them and handle their events
    ''' with Handles clauses.
    ''' </summary>
    Public WithEvents Label72 As System.Windows.Forms.Label
    Public WithEvents Label71 As System.Windows.Forms.Label
    Public WithEvents Label16 As System.Windows.Forms.Label
    Public WithEvents Label42 As System.Windows.Forms.Label
    Public WithEvents Label17 As System.Windows.Forms.Label
    Public WithEvents Label22 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label63 As System.Windows.Forms.Label
    Public WithEvents Label40 As System.Windows.Forms.Label

    ''' <summary>
    ''' Columns are looked up by name, so renaming a grid column breaks this method. Key, date and
    ''' status columns are centered, and money columns are right-aligned so their digits line up.
    ''' </summary>
    Private Sub FormateaGrid()
        'Formatear Grid
        Grid.Columns.Item("ColCliente").DefaultCellStyle.Alignment = _
                                    DataGridViewContentAlignment.MiddleCenter
        Grid.Columns.Item("ColFecha").DefaultCellStyle.Alignment = _
                                        DataGridViewContentAlignment.MiddleCenter
        Grid.Columns.Item("ColSubtotal").DefaultCellStyle.Alignment = _
                                        DataGridViewContentAlignment.MiddleRight
        Grid.Columns.Item("ColSaldo").DefaultCellStyle.Alignment = _
                                        DataGridViewContentAlignment.MiddleRight
        Grid.Columns.Item("ColTotal").DefaultCellStyle.Alignment = _
                                        DataGridViewContentAlignment.MiddleRight
        Grid.Columns.Item("ColImpIva").DefaultCellStyle.Alignment = _
                                        DataGridViewContentAlignment.MiddleRight
        Grid.Columns.Item("ColEstatus").DefaultCellStyle.Alignment = _
                                        DataGridViewContentAlignment.MiddleCenter
        Grid.Columns.Item("ColFum").DefaultCellStyle.Alignment = _
                                        DataGridViewContentAlignment.MiddleCenter
        ' Applies to every cell that has no font of its own.
        Grid.DefaultCellStyle.Font = New Font("Arial", _
                            8.25F, _
                             FontStyle.Regular)
    End Sub

    ''' <summary>
    ''' Run this only once per table instance, because Columns.Add rejects a column name the table
    ''' already has.
    ''' </summary>
    Sub CrearDtRel()
        dtRelCfdi.Columns.Add("Cve_Documento", GetType(String))
        dtRelCfdi.Columns.Add("Cve_Documento_Rel", GetType(String))
        dtRelCfdi.Columns.Add("UUID_Rel", GetType(String))

        dtAplicaciones.Columns.Add("Cve_Documento", GetType(String))
        ' Balance and application amounts are stored as String, so they must be converted before
        ' any arithmetic.
        dtAplicaciones.Columns.Add("Saldo_Docto", GetType(String))
        dtAplicaciones.Columns.Add("Aplicacon", GetType(String))

    End Sub


End Class
