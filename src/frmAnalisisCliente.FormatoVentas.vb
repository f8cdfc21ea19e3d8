' Sets the column headers and display formats for the month-by-month sales columns of the two
' sales grids on the client analysis form. It works out thirteen dates by going back 1 to 13
' months from today. With the current month, these dates name fourteen period slots: slot 1 is the
' oldest month and slot 14 is the current one. On dgvVentasCliente, columns are found by name, and
' the method writes headers and formats for four column families: volume, margin, MargenC and
' average price. On dgvVentasClienteT, columns are found by position and only their formats are
' set. The headers show the date at the moment of the call, so the grid columns must already exist
' when this runs.
Imports System.Drawing.Imaging
Imports torreVio.modProcesosSistema
Imports torreVio.modTiposSistema
Imports System.Web


Partial Public Class frmAnalisisCliente
    Inherits Form

    Public Sub FormatearGridVentas()
        ' me1 is the oldest month shown, 13 months back. DateAdd with "m" moves by calendar months
        ' and lowers the day to the last valid day when the target month is shorter. For example,
        ' the 31st minus one month into a 30-day month lands on the 30th. Only the month and year
        ' of these dates are used later, so the day change has no effect on the headers.
        Dim me1 As Date = DateAdd("m", -13, Now.Date)
        Dim me2 As Date = DateAdd("m", -12, Now.Date)
        Dim me3 As Date = DateAdd("m", -11, Now.Date)
        Dim me4 As Date = DateAdd("m", -10, Now.Date)
        Dim me5 As Date = DateAdd("m", -9, Now.Date)
        Dim me6 As Date = DateAdd("m", -8, Now.Date)
        Dim me7 As Date = DateAdd("m", -7, Now.Date)
        Dim me8 As Date = DateAdd("m", -6, Now.Date)
        Dim me9 As Date = DateAdd("m", -5, Now.Date)
        Dim me10 As Date = DateAdd("m", -4, Now.Date)
        Dim me11 As Date = DateAdd("m", -3, Now.Date)
        Dim me12 As Date = DateAdd("m", -2, Now.Date)
        ' me13 is last month. Each header below joins a label, the current culture's abbreviated
        ' month name in upper case, a hyphen and the four-digit year. For example, a run in March
        ' labels ColvcMes1 with February of the year before, and ColvcMes13 with February of the
        ' same year.
        Dim me13 As Date = DateAdd("m", -1, Now.Date)
        '+++ Ajuste de encabezados
        dgvVentasCliente.Columns!ColvcMes1.HeaderText = "Vol. Lts " & me1.Date.ToString("MMM").ToUpper & "-" & DatePart(DateInterval.Year, me1)
        dgvVentasCliente.Columns!ColvcMes2.HeaderText = "Vol. Lts " & me2.Date.ToString("MMM").ToUpper & "-" & DatePart(DateInterval.Year, me2)
        dgvVentasCliente.Columns!ColvcMes3.HeaderText = "Vol. Lts " & me3.Date.ToString("MMM").ToUpper & "-" & DatePart(DateInterval.Year, me3)
        dgvVentasCliente.Columns!ColvcMes4.HeaderText = "Vol. Lts " & me4.Date.ToString("MMM").ToUpper & "-" & DatePart(DateInterval.Year, me4)
        dgvVentasCliente.Columns!ColvcMes5.HeaderText = "Vol. Lts " & me5.Date.ToString("MMM").ToUpper & "-" & DatePart(DateInterval.Year, me5)
        dgvVentasCliente.Columns!ColvcMes6.HeaderText = "Vol. Lts " & me6.Date.ToString("MMM").ToUpper & "-" & DatePart(DateInterval.Year, me6)
        dgvVentasCliente.Columns!ColvcMes7.HeaderText = "Vol. Lts " & me7.Date.ToString("MMM").ToUpper & "-" & DatePart(DateInterval.Year, me7)
        dgvVentasCliente.Columns!ColvcMes8.HeaderText = "Vol. Lts " & me8.Date.ToString("MMM").ToUpper & "-" & DatePart(DateInterval.Year, me8)
        dgvVentasCliente.Columns!ColvcMes9.HeaderText = "Vol. Lts " & me9.Date.ToString("MMM").ToUpper & "-" & DatePart(DateInterval.Year, me9)
        dgvVentasCliente.Columns!ColvcMes10.HeaderText = "Vol. Lts " & me10.Date.ToString("MMM").ToUpper & "-" & DatePart(DateInterval.Year, me10)
        dgvVentasCliente.Columns!ColvcMes11.HeaderText = "Vol. Lts " & me11.Date.ToString("MMM").ToUpper & "-" & DatePart(DateInterval.Year, me11)
        dgvVentasCliente.Columns!ColvcMes12.HeaderText = "Vol. Lts " & me12.Date.ToString("MMM").ToUpper & "-" & DatePart(DateInterval.Year, me12)
        dgvVentasCliente.Columns!ColvcMes13.HeaderText = "Vol. Lts " & me13.Date.ToString("MMM").ToUpper & "-" & DatePart(DateInterval.Year, me13)
        ' Slot 14 uses today's date directly, so it always shows the current, still incomplete
        ' month. Every family ends with this slot.
        dgvVentasCliente.Columns!ColvcMes14.HeaderText = "Vol. Lts " & Now.Date.ToString("MMM").ToUpper & "-" & DatePart(DateInterval.Year, Now.Date)

        ' Margin headers use the same date for each slot number as the volume headers. Column n of
        ' every family therefore refers to the same month, and changing the offsets for one family
        ' without the others would pair values from different months.
        dgvVentasCliente.Columns!ColvcMargen1.HeaderText = "Margen " & me1.Date.ToString("MMM").ToUpper & "-" & DatePart(DateInterval.Year, me1)
        dgvVentasCliente.Columns!ColvcMargen2.HeaderText = "Margen " & me2.Date.ToString("MMM").ToUpper & "-" & DatePart(DateInterval.Year, me2)
        dgvVentasCliente.Columns!ColvcMargen3.HeaderText = "Margen " & me3.Date.ToString("MMM").ToUpper & "-" & DatePart(DateInterval.Year, me3)
        dgvVentasCliente.Columns!ColvcMargen4.HeaderText = "Margen " & me4.Date.ToString("MMM").ToUpper & "-" & DatePart(DateInterval.Year, me4)
        dgvVentasCliente.Columns!ColvcMargen5.HeaderText = "Margen " & me5.Date.ToString("MMM").ToUpper & "-" & DatePart(DateInterval.Year, me5)
        dgvVentasCliente.Columns!ColvcMargen6.HeaderText = "Margen " & me6.Date.ToString("MMM").ToUpper & "-" & DatePart(DateInterval.Year, me6)
        dgvVentasCliente.Columns!ColvcMargen7.HeaderText = "Margen " & me7.Date.ToString("MMM").ToUpper & "-" & DatePart(DateInterval.Year, me7)
        dgvVentasCliente.Columns!ColvcMargen8.HeaderText = "Margen " & me8.Date.ToString("MMM").ToUpper & "-" & DatePart(DateInterval.Year, me8)
        dgvVentasCliente.Columns!ColvcMargen9.HeaderText = "Margen " & me9.Date.ToString("MMM").ToUpper & "-" & DatePart(DateInterval.Year, me9)
        dgvVentasCliente.Columns!ColvcMargen10.HeaderText = "Margen " & me10.Date.ToString("MMM").ToUpper & "-" & DatePart(DateInterval.Year, me10)
        dgvVentasCliente.Columns!ColvcMargen11.HeaderText = "Margen " & me11.Date.ToString("MMM").ToUpper & "-" & DatePart(DateInterval.Year, me11)
        dgvVentasCliente.Columns!ColvcMargen12.HeaderText = "Margen " & me12.Date.ToString("MMM").ToUpper & "-" & DatePart(DateInterval.Year, me12)
        dgvVentasCliente.Columns!ColvcMargen13.HeaderText = "Margen " & me13.Date.ToString("MMM").ToUpper & "-" & DatePart(DateInterval.Year, me13)
        dgvVentasCliente.Columns!ColvcMargen14.HeaderText = "Margen " & Now.Date.ToString("MMM").ToUpper & "-" & DatePart(DateInterval.Year, Now.Date)

        ' The MargenC family follows the same slot-to-month mapping, so volume, margin and MargenC
        ' columns line up month for month.
        dgvVentasCliente.Columns!ColvcMargenC1.HeaderText = "MargenC " & me1.Date.ToString("MMM").ToUpper & "-" & DatePart(DateInterval.Year, me1)
        dgvVentasCliente.Columns!ColvcMargenC2.HeaderText = "MargenC " & me2.Date.ToString("MMM").ToUpper & "-" & DatePart(DateInterval.Year, me2)
        dgvVentasCliente.Columns!ColvcMargenC3.HeaderText = "MargenC " & me3.Date.ToString("MMM").ToUpper & "-" & DatePart(DateInterval.Year, me3)
        dgvVentasCliente.Columns!ColvcMargenC4.HeaderText = "MargenC " & me4.Date.ToString("MMM").ToUpper & "-" & DatePart(DateInterval.Year, me4)
        dgvVentasCliente.Columns!ColvcMargenC5.HeaderText = "MargenC " & me5.Date.ToString("MMM").ToUpper & "-" & DatePart(DateInterval.Year, me5)
        dgvVentasCliente.Columns!ColvcMargenC6.HeaderText = "MargenC " & me6.Date.ToString("MMM").ToUpper & "-" & DatePart(DateInterval.Year, me6)
        dgvVentasCliente.Columns!ColvcMargenC7.HeaderText = "MargenC " & me7.Date.ToString("MMM").ToUpper & "-" & DatePart(DateInterval.Year, me7)
        dgvVentasCliente.Columns!ColvcMargenC8.HeaderText = "MargenC " & me8.Date.ToString("MMM").ToUpper & "-" & DatePart(DateInterval.Year, me8)
        dgvVentasCliente.Columns!ColvcMargenC9.HeaderText = "MargenC " & me9.Date.ToString("MMM").ToUpper & "-" & DatePart(DateInterval.Year, me9)
        dgvVentasCliente.Columns!ColvcMargenC10.HeaderText = "MargenC " & me10.Date.ToString("MMM").ToUpper & "-" & DatePart(DateInterval.Year, me10)
        dgvVentasCliente.Columns!ColvcMargenC11.HeaderText = "MargenC " & me11.Date.ToString("MMM").ToUpper & "-" & DatePart(DateInterval.Year, me11)
        dgvVentasCliente.Columns!ColvcMargenC12.HeaderText = "MargenC " & me12.Date.ToString("MMM").ToUpper & "-" & DatePart(DateInterval.Year, me12)
        dgvVentasCliente.Columns!ColvcMargenC13.HeaderText = "MargenC " & me13.Date.ToString("MMM").ToUpper & "-" & DatePart(DateInterval.Year, me13)
        dgvVentasCliente.Columns!ColvcMargenC14.HeaderText = "MargenC " & Now.Date.ToString("MMM").ToUpper & "-" & DatePart(DateInterval.Year, Now.Date)

        ' "0.00%" multiplies the value by 100 before showing it. A cell holding 0.1234 shows
        ' 12.34%, so margins must be stored as fractions, not percentages. The format only applies
        ' when the cell value is numeric; string values are shown as they are.
        dgvVentasCliente.Columns("ColvcMargen1").DefaultCellStyle.Format = "0.00%"
        dgvVentasCliente.Columns("ColvcMargen2").DefaultCellStyle.Format = "0.00%"
        dgvVentasCliente.Columns("ColvcMargen3").DefaultCellStyle.Format = "0.00%"
        dgvVentasCliente.Columns("ColvcMargen4").DefaultCellStyle.Format = "0.00%"
        dgvVentasCliente.Columns("ColvcMargen5").DefaultCellStyle.Format = "0.00%"
        dgvVentasCliente.Columns("ColvcMargen6").DefaultCellStyle.Format = "0.00%"
        dgvVentasCliente.Columns("ColvcMargen7").DefaultCellStyle.Format = "0.00%"
        dgvVentasCliente.Columns("ColvcMargen8").DefaultCellStyle.Format = "0.00%"
        dgvVentasCliente.Columns("ColvcMargen9").DefaultCellStyle.Format = "0.00%"
        dgvVentasCliente.Columns("ColvcMargen10").DefaultCellStyle.Format = "0.00%"
        dgvVentasCliente.Columns("ColvcMargen11").DefaultCellStyle.Format = "0.00%"
        dgvVentasCliente.Columns("ColvcMargen12").DefaultCellStyle.Format = "0.00%"
        dgvVentasCliente.Columns("ColvcMargen13").DefaultCellStyle.Format = "0.00%"
        dgvVentasCliente.Columns("ColvcMargen14").DefaultCellStyle.Format = "0.00%"

        ' The MargenC columns get the same percentage format, so their values are also expected as
        ' fractions.
        dgvVentasCliente.Columns("ColvcMargenC1").DefaultCellStyle.Format = "0.00%"
        dgvVentasCliente.Columns("ColvcMargenC2").DefaultCellStyle.Format = "0.00%"
        dgvVentasCliente.Columns("ColvcMargenC3").DefaultCellStyle.Format = "0.00%"
        dgvVentasCliente.Columns("ColvcMargenC4").DefaultCellStyle.Format = "0.00%"
        dgvVentasCliente.Columns("ColvcMargenC5").DefaultCellStyle.Format = "0.00%"
        dgvVentasCliente.Columns("ColvcMargenC6").DefaultCellStyle.Format = "0.00%"
        dgvVentasCliente.Columns("ColvcMargenC7").DefaultCellStyle.Format = "0.00%"
        dgvVentasCliente.Columns("ColvcMargenC8").DefaultCellStyle.Format = "0.00%"
        dgvVentasCliente.Columns("ColvcMargenC9").DefaultCellStyle.Format = "0.00%"
        dgvVentasCliente.Columns("ColvcMargenC10").DefaultCellStyle.Format = "0.00%"
        dgvVentasCliente.Columns("ColvcMargenC11").DefaultCellStyle.Format = "0.00%"
        dgvVentasCliente.Columns("ColvcMargenC12").DefaultCellStyle.Format = "0.00%"
        dgvVentasCliente.Columns("ColvcMargenC13").DefaultCellStyle.Format = "0.00%"
        dgvVentasCliente.Columns("ColvcMargenC14").DefaultCellStyle.Format = "0.00%"

        ' dgvVentasClienteT is formatted by zero-based column position, not by name. Positions 19
        ' through 46 are 28 columns, which matches two families of 14 percentage columns. If the
        ' grid has fewer columns than the highest index, the indexer throws
        ' ArgumentOutOfRangeException. If columns are added or reordered in front of these
        ' positions, the percentage format shifts onto other data.
        For i = 19 To 46
            dgvVentasClienteT.Columns(i).DefaultCellStyle.Format = "0.00%"
        Next

        ' Average price headers use the same slot-to-month mapping as the other three families.
        dgvVentasCliente.Columns!ColvcPrecioPromedio1.HeaderText = "Precio Promedio " & me1.Date.ToString("MMM").ToUpper & "-" & DatePart(DateInterval.Year, me1)
        dgvVentasCliente.Columns!ColvcPrecioPromedio2.HeaderText = "Precio Promedio " & me2.Date.ToString("MMM").ToUpper & "-" & DatePart(DateInterval.Year, me2)
        dgvVentasCliente.Columns!ColvcPrecioPromedio3.HeaderText = "Precio Promedio " & me3.Date.ToString("MMM").ToUpper & "-" & DatePart(DateInterval.Year, me3)
        dgvVentasCliente.Columns!ColvcPrecioPromedio4.HeaderText = "Precio Promedio " & me4.Date.ToString("MMM").ToUpper & "-" & DatePart(DateInterval.Year, me4)
        dgvVentasCliente.Columns!ColvcPrecioPromedio5.HeaderText = "Precio Promedio " & me5.Date.ToString("MMM").ToUpper & "-" & DatePart(DateInterval.Year, me5)
        dgvVentasCliente.Columns!ColvcPrecioPromedio6.HeaderText = "Precio Promedio " & me6.Date.ToString("MMM").ToUpper & "-" & DatePart(DateInterval.Year, me6)
        dgvVentasCliente.Columns!ColvcPrecioPromedio7.HeaderText = "Precio Promedio " & me7.Date.ToString("MMM").ToUpper & "-" & DatePart(DateInterval.Year, me7)
        dgvVentasCliente.Columns!ColvcPrecioPromedio8.HeaderText = "Precio Promedio " & me8.Date.ToString("MMM").ToUpper & "-" & DatePart(DateInterval.Year, me8)
        dgvVentasCliente.Columns!ColvcPrecioPromedio9.HeaderText = "Precio Promedio " & me9.Date.ToString("MMM").ToUpper & "-" & DatePart(DateInterval.Year, me9)
        dgvVentasCliente.Columns!ColvcPrecioPromedio10.HeaderText = "Precio Promedio " & me10.Date.ToString("MMM").ToUpper & "-" & DatePart(DateInterval.Year, me10)
        dgvVentasCliente.Columns!ColvcPrecioPromedio11.HeaderText = "Precio Promedio " & me11.Date.ToString("MMM").ToUpper & "-" & DatePart(DateInterval.Year, me11)
        dgvVentasCliente.Columns!ColvcPrecioPromedio12.HeaderText = "Precio Promedio " & me12.Date.ToString("MMM").ToUpper & "-" & DatePart(DateInterval.Year, me12)
        dgvVentasCliente.Columns!ColvcPrecioPromedio13.HeaderText = "Precio Promedio " & me13.Date.ToString("MMM").ToUpper & "-" & DatePart(DateInterval.Year, me13)
        dgvVentasCliente.Columns!ColvcPrecioPromedio14.HeaderText = "Precio Promedio " & Now.Date.ToString("MMM").ToUpper & "-" & DatePart(DateInterval.Year, Now.Date)

        ' "C2" shows a currency value with two decimals, using the current culture's symbol and
        ' separators. For example, 1234.5 appears as 1,234.50 with that culture's currency sign.
        dgvVentasCliente.Columns("ColvcPrecioPromedio1").DefaultCellStyle.Format = "C2"
        dgvVentasCliente.Columns("ColvcPrecioPromedio2").DefaultCellStyle.Format = "C2"
        dgvVentasCliente.Columns("ColvcPrecioPromedio3").DefaultCellStyle.Format = "C2"
        dgvVentasCliente.Columns("ColvcPrecioPromedio4").DefaultCellStyle.Format = "C2"
        dgvVentasCliente.Columns("ColvcPrecioPromedio5").DefaultCellStyle.Format = "C2"
        dgvVentasCliente.Columns("ColvcPrecioPromedio6").DefaultCellStyle.Format = "C2"
        dgvVentasCliente.Columns("ColvcPrecioPromedio7").DefaultCellStyle.Format = "C2"
        dgvVentasCliente.Columns("ColvcPrecioPromedio8").DefaultCellStyle.Format = "C2"
        dgvVentasCliente.Columns("ColvcPrecioPromedio9").DefaultCellStyle.Format = "C2"
        dgvVentasCliente.Columns("ColvcPrecioPromedio10").DefaultCellStyle.Format = "C2"
        dgvVentasCliente.Columns("ColvcPrecioPromedio11").DefaultCellStyle.Format = "C2"
        dgvVentasCliente.Columns("ColvcPrecioPromedio12").DefaultCellStyle.Format = "C2"
        dgvVentasCliente.Columns("ColvcPrecioPromedio13").DefaultCellStyle.Format = "C2"
        dgvVentasCliente.Columns("ColvcPrecioPromedio14").DefaultCellStyle.Format = "C2"

        ' Positions 6 through 18 are 13 columns. "N2" shows them with group separators and two
        ' rounded decimals, so 1234.567 becomes 1,234.57 under a culture that uses commas for
        ' thousands.
        For i = 6 To 18
            dgvVentasClienteT.Columns(i).DefaultCellStyle.Format = "N2"
        Next

        ' Positions 47 through 60 are 14 columns, one per slot. They get the same currency format
        ' as the named price columns of dgvVentasCliente, so prices in both grids look the same.
        For i = 47 To 60
            dgvVentasClienteT.Columns(i).DefaultCellStyle.Format = "C2"
        Next

    End Sub

End Class
