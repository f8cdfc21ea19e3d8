''' <summary>
''' The values that the shared selection dialogs (contacts, articles, bank accounts, suppliers,
''' machinery, salespeople) leave for the form that opened them, read by the callers after
''' ShowDialog returns.
''' </summary>
Partial Public Module NetVariables

    ' FrmSelContactos: the e-mail addresses picked, and how many. Zero means the dialog was
    ' accepted with none checked; -1 means it was closed without accepting.
    Public Glb_ContactosEmail() As String = New String() {}
    Public iContactosSeleccionados As Integer = 0

    ' frmSelArticulo / FrmSelArtTaldedex: code and name of the article picked ("" when none).
    Public Glb_Articulo As String = ""
    Public Glb_NombreArticulo As String = ""
    ' Price, quantity and discount of a discount ticket, read with Glb_Articulo.
    Public Glb_Precio As Double = 0
    Public Glb_Cant_Articulo As Double = 0
    Public Glb_Dscto As Double = 0

    ' FrmSelCliCtasBancarias: the customer's bank account picked ("" when none).
    Public Glb_CliCtaBancaria As String = ""

    ' frmSelProveedor: code and status of the supplier picked.
    Public Glb_Proveedor As String = ""
    Public Glb_EstatusProveedor As String = ""

    ' frmSelMaquinaria: the machine picked (0 when none) and its details.
    Public iId_MaquinariaSel As Integer = 0
    Public sMarca As String = ""
    Public sModelo As String = ""
    Public sSerieMaquinaria As String = ""
    Public sTipoMaquinaria As String = ""

    ' frmSelVendedor: the salesperson picked.
    Public sId_VendedorSel As String = ""
    Public sNombre_VendedorSel As String = ""
    Public sEmail_VendedorSel As String = ""

End Module
