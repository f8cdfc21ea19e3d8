''' <summary>
''' The article picker of the price list (frmPreciosArticulos): frmSelArticulo limited to the
''' inventory articles that the list shows (Inventariable = 1). Hands back Glb_Articulo.
''' </summary>
Public Class FrmSelArtTaldedex
    Inherits frmSelArticulo

    Protected Overrides Function CondicionArticulos() As String
        Return " And A.Inventariable = 1 "
    End Function

End Class
