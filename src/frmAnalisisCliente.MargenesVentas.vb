' Switches the margin columns of the two sales grids between visible and hidden, keeps the second
' grid's horizontal scroll position following the first, and passes a colour to pintargrid when
' Label1 is double-clicked. The main grid's margin columns are found by name, but the second
' grid's matching columns are found by positions 19 to 46, so the two layouts must stay aligned.
' iColInvisible is state shared by invisiblemargen and the scroll handler. When it is non-zero the
' margin columns are forced hidden, and when it is 1, scrolling past column 18 is no longer
' mirrored.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Net.Mail
Imports System.Security.Cryptography
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports Guifreaks.NavigationBar
Imports iTextSharp.text.pdf
Imports iTextSharp.text.xml.xmp
Imports ThoughtWorks.QRCode.Codec
Imports ThoughtWorks.QRCode.Codec.Data
Imports ThoughtWorks.QRCode.Codec.Util
Partial Public Class frmAnalisisCliente
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Applies the current margin choice to both grids. With iColInvisible = 0, ColvcMargen1..14
    ''' and positions 19..32 of dgvVentasClienteT follow rbMargen, while ColvcMargenC1..14 and
    ''' positions 33..46 follow rbMargenC. With any other value, all 56 columns are hidden
    ''' regardless of the radio buttons.
    ''' </summary>
    Private Sub invisiblemargen()
        If iColInvisible = 0 Then

            ' Columns by name returns Nothing for a name it does not find, which makes the
            ' assignment throw, so each of these names must match a column of dgvVentasCliente.
            dgvVentasCliente.Columns("ColvcMargen1").Visible = rbMargen.Checked
            dgvVentasCliente.Columns("ColvcMargen2").Visible = rbMargen.Checked
            dgvVentasCliente.Columns("ColvcMargen3").Visible = rbMargen.Checked
            dgvVentasCliente.Columns("ColvcMargen4").Visible = rbMargen.Checked
            dgvVentasCliente.Columns("ColvcMargen5").Visible = rbMargen.Checked
            dgvVentasCliente.Columns("ColvcMargen6").Visible = rbMargen.Checked
            dgvVentasCliente.Columns("ColvcMargen7").Visible = rbMargen.Checked
            dgvVentasCliente.Columns("ColvcMargen8").Visible = rbMargen.Checked
            dgvVentasCliente.Columns("ColvcMargen9").Visible = rbMargen.Checked
            dgvVentasCliente.Columns("ColvcMargen10").Visible = rbMargen.Checked
            dgvVentasCliente.Columns("ColvcMargen11").Visible = rbMargen.Checked
            dgvVentasCliente.Columns("ColvcMargen12").Visible = rbMargen.Checked
            dgvVentasCliente.Columns("ColvcMargen13").Visible = rbMargen.Checked
            dgvVentasCliente.Columns("ColvcMargen14").Visible = rbMargen.Checked

            ' Each set follows only its own radio button: if both were checked both sets would
            ' show, and if neither was checked neither set would show.
            dgvVentasCliente.Columns("ColvcMargenC1").Visible = rbMargenC.Checked
            dgvVentasCliente.Columns("ColvcMargenC2").Visible = rbMargenC.Checked
            dgvVentasCliente.Columns("ColvcMargenC3").Visible = rbMargenC.Checked
            dgvVentasCliente.Columns("ColvcMargenC4").Visible = rbMargenC.Checked
            dgvVentasCliente.Columns("ColvcMargenC5").Visible = rbMargenC.Checked
            dgvVentasCliente.Columns("ColvcMargenC6").Visible = rbMargenC.Checked
            dgvVentasCliente.Columns("ColvcMargenC7").Visible = rbMargenC.Checked
            dgvVentasCliente.Columns("ColvcMargenC8").Visible = rbMargenC.Checked
            dgvVentasCliente.Columns("ColvcMargenC9").Visible = rbMargenC.Checked
            dgvVentasCliente.Columns("ColvcMargenC10").Visible = rbMargenC.Checked
            dgvVentasCliente.Columns("ColvcMargenC11").Visible = rbMargenC.Checked
            dgvVentasCliente.Columns("ColvcMargenC12").Visible = rbMargenC.Checked
            dgvVentasCliente.Columns("ColvcMargenC13").Visible = rbMargenC.Checked
            dgvVentasCliente.Columns("ColvcMargenC14").Visible = rbMargenC.Checked

            ' dgvVentasClienteT is addressed by index, so it needs at least 47 columns, with
            ' positions 19..32 holding the same margins as ColvcMargen1..14 in the same order.
            ' Inserting or moving a column there changes which column gets toggled.
            dgvVentasClienteT.Columns(19).Visible = rbMargen.Checked
            dgvVentasClienteT.Columns(20).Visible = rbMargen.Checked
            dgvVentasClienteT.Columns(21).Visible = rbMargen.Checked
            dgvVentasClienteT.Columns(22).Visible = rbMargen.Checked
            dgvVentasClienteT.Columns(23).Visible = rbMargen.Checked
            dgvVentasClienteT.Columns(24).Visible = rbMargen.Checked
            dgvVentasClienteT.Columns(25).Visible = rbMargen.Checked
            dgvVentasClienteT.Columns(26).Visible = rbMargen.Checked
            dgvVentasClienteT.Columns(27).Visible = rbMargen.Checked
            dgvVentasClienteT.Columns(28).Visible = rbMargen.Checked
            dgvVentasClienteT.Columns(29).Visible = rbMargen.Checked
            dgvVentasClienteT.Columns(30).Visible = rbMargen.Checked
            dgvVentasClienteT.Columns(31).Visible = rbMargen.Checked
            dgvVentasClienteT.Columns(32).Visible = rbMargen.Checked

            ' Positions 33..46 pair with ColvcMargenC1..14 one for one; for example, position 33
            ' pairs with ColvcMargenC1.
            dgvVentasClienteT.Columns(33).Visible = rbMargenC.Checked
            dgvVentasClienteT.Columns(34).Visible = rbMargenC.Checked
            dgvVentasClienteT.Columns(35).Visible = rbMargenC.Checked
            dgvVentasClienteT.Columns(36).Visible = rbMargenC.Checked
            dgvVentasClienteT.Columns(37).Visible = rbMargenC.Checked
            dgvVentasClienteT.Columns(38).Visible = rbMargenC.Checked
            dgvVentasClienteT.Columns(39).Visible = rbMargenC.Checked
            dgvVentasClienteT.Columns(40).Visible = rbMargenC.Checked
            dgvVentasClienteT.Columns(41).Visible = rbMargenC.Checked
            dgvVentasClienteT.Columns(42).Visible = rbMargenC.Checked
            dgvVentasClienteT.Columns(43).Visible = rbMargenC.Checked
            dgvVentasClienteT.Columns(44).Visible = rbMargenC.Checked
            dgvVentasClienteT.Columns(45).Visible = rbMargenC.Checked
            dgvVentasClienteT.Columns(46).Visible = rbMargenC.Checked
        Else
            ' Hidden mode ignores both radio buttons. The columns stay hidden until iColInvisible
            ' returns to 0 and this method runs again.
            dgvVentasCliente.Columns("ColvcMargen1").Visible = False
            dgvVentasCliente.Columns("ColvcMargen2").Visible = False
            dgvVentasCliente.Columns("ColvcMargen3").Visible = False
            dgvVentasCliente.Columns("ColvcMargen4").Visible = False
            dgvVentasCliente.Columns("ColvcMargen5").Visible = False
            dgvVentasCliente.Columns("ColvcMargen6").Visible = False
            dgvVentasCliente.Columns("ColvcMargen7").Visible = False
            dgvVentasCliente.Columns("ColvcMargen8").Visible = False
            dgvVentasCliente.Columns("ColvcMargen9").Visible = False
            dgvVentasCliente.Columns("ColvcMargen10").Visible = False
            dgvVentasCliente.Columns("ColvcMargen11").Visible = False
            dgvVentasCliente.Columns("ColvcMargen12").Visible = False
            dgvVentasCliente.Columns("ColvcMargen13").Visible = False
            dgvVentasCliente.Columns("ColvcMargen14").Visible = False

            dgvVentasCliente.Columns("ColvcMargenC1").Visible = False
            dgvVentasCliente.Columns("ColvcMargenC2").Visible = False
            dgvVentasCliente.Columns("ColvcMargenC3").Visible = False
            dgvVentasCliente.Columns("ColvcMargenC4").Visible = False
            dgvVentasCliente.Columns("ColvcMargenC5").Visible = False
            dgvVentasCliente.Columns("ColvcMargenC6").Visible = False
            dgvVentasCliente.Columns("ColvcMargenC7").Visible = False
            dgvVentasCliente.Columns("ColvcMargenC8").Visible = False
            dgvVentasCliente.Columns("ColvcMargenC9").Visible = False
            dgvVentasCliente.Columns("ColvcMargenC10").Visible = False
            dgvVentasCliente.Columns("ColvcMargenC11").Visible = False
            dgvVentasCliente.Columns("ColvcMargenC12").Visible = False
            dgvVentasCliente.Columns("ColvcMargenC13").Visible = False
            dgvVentasCliente.Columns("ColvcMargenC14").Visible = False

            ' The same 28 positions of the second grid are hidden as well, keeping its visible
            ' layout in step with the main grid for the scroll handler.
            dgvVentasClienteT.Columns(19).Visible = False
            dgvVentasClienteT.Columns(20).Visible = False
            dgvVentasClienteT.Columns(21).Visible = False
            dgvVentasClienteT.Columns(22).Visible = False
            dgvVentasClienteT.Columns(23).Visible = False
            dgvVentasClienteT.Columns(24).Visible = False
            dgvVentasClienteT.Columns(25).Visible = False
            dgvVentasClienteT.Columns(26).Visible = False
            dgvVentasClienteT.Columns(27).Visible = False
            dgvVentasClienteT.Columns(28).Visible = False
            dgvVentasClienteT.Columns(29).Visible = False
            dgvVentasClienteT.Columns(30).Visible = False
            dgvVentasClienteT.Columns(31).Visible = False
            dgvVentasClienteT.Columns(32).Visible = False

            dgvVentasClienteT.Columns(33).Visible = False
            dgvVentasClienteT.Columns(34).Visible = False
            dgvVentasClienteT.Columns(35).Visible = False
            dgvVentasClienteT.Columns(36).Visible = False
            dgvVentasClienteT.Columns(37).Visible = False
            dgvVentasClienteT.Columns(38).Visible = False
            dgvVentasClienteT.Columns(39).Visible = False
            dgvVentasClienteT.Columns(40).Visible = False
            dgvVentasClienteT.Columns(41).Visible = False
            dgvVentasClienteT.Columns(42).Visible = False
            dgvVentasClienteT.Columns(43).Visible = False
            dgvVentasClienteT.Columns(44).Visible = False
            dgvVentasClienteT.Columns(45).Visible = False
            dgvVentasClienteT.Columns(46).Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Passes Color.LightGray to pintargrid.
    ''' </summary>
    Private Sub Label1_DoubleClick(sender As Object, e As EventArgs) Handles Label1.DoubleClick
        pintargrid(Color.LightGray)
    End Sub

    Private Sub Label1_Click(sender As Object, e As EventArgs) Handles Label1.Click

    End Sub

    ''' <summary>
    ''' Mirrors the main grid's leftmost scrolled column onto dgvVentasClienteT, so both grids show
    ''' the same column range as long as their columns line up by index.
    ''' </summary>
    Private Sub dgvVentasCliente_Scroll(sender As Object, e As ScrollEventArgs) Handles dgvVentasCliente.Scroll
        ' With iColInvisible = 1, indices from 19 upward fall on the margin positions that
        ' invisiblemargen hides in the second grid, and DataGridView does not accept a hidden
        ' column as its first displayed one. In that case the copy is skipped and the second grid
        ' stays where it was. And evaluates both operands here.
        If iColInvisible = 1 And dgvVentasCliente.FirstDisplayedScrollingColumnIndex > 18 Then

        Else
            ' The index is copied as is, so column n of the main grid has to correspond to column
            ' n of the second grid and exist there.
            dgvVentasClienteT.FirstDisplayedScrollingColumnIndex = dgvVentasCliente.FirstDisplayedScrollingColumnIndex

        End If

    End Sub

End Class
