' Stand-in for Chilkat's licensed ActiveX components CHILKATCERTIFICATELib and CHILKATRSALib, which
' cannot be had here. Only the members that src/CFDI_x4.ConceptosYSellado.vb and
' src/CFDI_x4.TimbreYNomina.vb call. Nothing is loaded, signed or verified:
' ChilkatRsa.UnlockComponent always refuses (the licence check stays in force and no unlock code
' passes it), and every other member fails plainly, the way Chilkat reports a failure: 0 from the
' methods, empty values, and the reason in LastErrorText / LastErrorXml.

Namespace CHILKATCERTIFICATELib

    Friend Module ChilkatNoDisponible
        Friend Const Motivo As String = "Chilkat no está instalado en este equipo (componente con licencia): no se carga ni se firma nada con él."

        Friend Function LogXml(ByVal metodo As String) As String
            Return "<ChilkatLog><" & metodo & "><error>" & System.Security.SecurityElement.Escape(Motivo) & "</error></" & metodo & "></ChilkatLog>"
        End Function
    End Module

    Public Class ChilkatCert
        Private _error As String = ""
        Private _errorXml As String = "<ChilkatLog />"

        Public ReadOnly Property LastErrorText As String
            Get
                Return _error
            End Get
        End Property

        Public ReadOnly Property LastErrorXml As String
            Get
                Return _errorXml
            End Get
        End Property

        ''' <summary>Returns 0: no certificate is loaded.</summary>
        Public Function LoadFromFile(ByVal path As String) As Integer
            _error = "LoadFromFile(" & path & "): " & Motivo
            _errorXml = LogXml("LoadFromFile")
            Return 0
        End Function

        ''' <summary>0: no loaded certificate is known to be expired (-1 would say it is).</summary>
        Public ReadOnly Property Expired As Integer
            Get
                Return 0
            End Get
        End Property

        Public ReadOnly Property ValidTo As Date
            Get
                Return Date.MinValue
            End Get
        End Property

        Public Function SerialNumber() As String
            Return ""
        End Function

        Public Function GetEncoded() As String
            Return ""
        End Function

        ''' <summary>Nothing: there is no certificate to take a key from.</summary>
        Public Function ExportPublicKey() As publicKey
            _error = "ExportPublicKey: " & Motivo
            Return Nothing
        End Function
    End Class

    Public Class privateKey
        Private _errorXml As String = "<ChilkatLog />"

        Public ReadOnly Property LastErrorXml As String
            Get
                Return _errorXml
            End Get
        End Property

        ''' <summary>Returns 0: the key file is not read.</summary>
        Public Function LoadPkcs8EncryptedFile(ByVal path As String, ByVal password As String) As Integer
            _errorXml = LogXml("LoadPkcs8EncryptedFile")
            Return 0
        End Function

        Public Function GetXml() As String
            Return ""
        End Function
    End Class

    Public Class publicKey
        Public Function GetXml() As String
            Return ""
        End Function
    End Class

End Namespace

Namespace CHILKATRSALib

    Public Class ChilkatRsa
        Private _error As String = ""

        Public Property Charset As String = ""
        Public Property EncodingMode As String = ""
        Public Property LittleEndian As Integer

        Public ReadOnly Property LastErrorText As String
            Get
                Return _error
            End Get
        End Property

        ''' <summary>
        ''' Always refuses (returns 0), whatever the unlock code: the licence check stays in force.
        ''' </summary>
        Public Function UnlockComponent(ByVal unlockCode As String) As Integer
            _error = "UnlockComponent: el componente no está desbloqueado. " & CHILKATCERTIFICATELib.ChilkatNoDisponible.Motivo
            Return 0
        End Function

        Public Function ImportPrivateKey(ByVal xml As String) As Integer
            _error = "ImportPrivateKey: " & CHILKATCERTIFICATELib.ChilkatNoDisponible.Motivo
            Return 0
        End Function

        Public Function ImportPublicKey(ByVal xml As String) As Integer
            _error = "ImportPublicKey: " & CHILKATCERTIFICATELib.ChilkatNoDisponible.Motivo
            Return 0
        End Function

        ''' <summary>Nothing is signed: returns "".</summary>
        Public Function SignStringENC(ByVal text As String, ByVal hashAlgorithm As String) As String
            _error = "SignStringENC: " & CHILKATCERTIFICATELib.ChilkatNoDisponible.Motivo
            Return ""
        End Function

        ''' <summary>Nothing is verified: returns 0.</summary>
        Public Function VerifyStringENC(ByVal text As String, ByVal hashAlgorithm As String, ByVal encodedSig As String) As Integer
            _error = "VerifyStringENC: " & CHILKATCERTIFICATELib.ChilkatNoDisponible.Motivo
            Return 0
        End Function
    End Class

End Namespace
