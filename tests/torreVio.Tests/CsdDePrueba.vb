Imports System.IO
Imports Org.BouncyCastle.Asn1
Imports Org.BouncyCastle.Asn1.Pkcs
Imports Org.BouncyCastle.Asn1.X509
Imports Org.BouncyCastle.Crypto
Imports Org.BouncyCastle.Crypto.Generators
Imports Org.BouncyCastle.Crypto.Digests
Imports Org.BouncyCastle.Crypto.Operators
Imports Org.BouncyCastle.Crypto.Parameters
Imports Org.BouncyCastle.Math
Imports Org.BouncyCastle.Pkcs
Imports Org.BouncyCastle.Security
Imports Org.BouncyCastle.X509

''' <summary>
''' Test CSD files made on the spot, never a real one: a fresh self-signed RSA 2048 certificate
''' (.cer, DER X.509) in the SAT's form (serial number = the 20 digits of the NoCertificado as
''' ASCII, the RFC in x500UniqueIdentifier) and its private key (.key, DER PKCS#8
''' EncryptedPrivateKeyInfo, PBES2 with PBKDF2 and DES-EDE3-CBC, as the SAT's) opened with the
''' given password.
''' </summary>
Public Module CsdDePrueba

    ''' <summary>
    ''' Writes Rfc.cer and Rfc.key into Carpeta and returns their paths.
    ''' </summary>
    Public Function EscribeCsdDePrueba(ByVal Carpeta As String, ByVal Password As String,
                                       Optional ByVal Rfc As String = "EKU9003173C9",
                                       Optional ByVal Nombre As String = "ESCUELA KEMPER URGATE",
                                       Optional ByVal NoCertificado As String = "30001000000500003416") As (Cer As String, Key As String)
        Dim Aleatorio As New SecureRandom()
        Dim Generador As New RsaKeyPairGenerator()
        Generador.Init(New KeyGenerationParameters(Aleatorio, 2048))
        Dim Par As AsymmetricCipherKeyPair = Generador.GenerateKeyPair()

        Dim Oids As New List(Of DerObjectIdentifier) From {X509Name.CN, X509Name.O, X509Name.UniqueIdentifier}
        Dim Valores As New List(Of String) From {Nombre, Nombre, Rfc}
        Dim Sujeto As New X509Name(Oids, Valores)

        Dim Certificado As New X509V3CertificateGenerator()
        Certificado.SetSerialNumber(New BigInteger(1, System.Text.Encoding.ASCII.GetBytes(NoCertificado)))
        Certificado.SetIssuerDN(Sujeto)
        Certificado.SetSubjectDN(Sujeto)
        Certificado.SetNotBefore(DateTime.UtcNow.Date.AddDays(-1))
        Certificado.SetNotAfter(DateTime.UtcNow.Date.AddYears(4))
        Certificado.SetPublicKey(Par.Public)
        Dim Cert As X509Certificate = Certificado.Generate(New Asn1SignatureFactory("SHA256WITHRSA", Par.Private, Aleatorio))

        ' PKCS#8 EncryptedPrivateKeyInfo, PBES2: PBKDF2 (HMAC-SHA1) makes the DES-EDE3-CBC key from
        ' the password.
        Dim Salt(7) As Byte
        Dim Iv(7) As Byte
        Aleatorio.NextBytes(Salt)
        Aleatorio.NextBytes(Iv)
        Const Iteraciones As Integer = 2048
        Dim Derivador As New Pkcs5S2ParametersGenerator(New Sha1Digest())
        Derivador.Init(PbeParametersGenerator.Pkcs5PasswordToBytes(Password.ToCharArray()), Salt, Iteraciones)
        Dim Clave As KeyParameter = CType(Derivador.GenerateDerivedParameters("DESEDE", 192), KeyParameter)
        Dim Cifrador As IBufferedCipher = CipherUtilities.GetCipher("DESede/CBC/PKCS7Padding")
        Cifrador.Init(True, New ParametersWithIV(Clave, Iv))
        Dim Llave As Byte() = PrivateKeyInfoFactory.CreatePrivateKeyInfo(Par.Private).GetEncoded()
        Dim Esquema As New PbeS2Parameters(New KeyDerivationFunc(PkcsObjectIdentifiers.IdPbkdf2, New Pbkdf2Params(Salt, Iteraciones)),
                                           New EncryptionScheme(PkcsObjectIdentifiers.DesEde3Cbc, New DerOctetString(Iv)))
        Dim LlaveCifrada As Byte() = New EncryptedPrivateKeyInfo(New AlgorithmIdentifier(PkcsObjectIdentifiers.IdPbeS2, Esquema),
                                                                 Cifrador.DoFinal(Llave)).GetEncoded()

        Directory.CreateDirectory(Carpeta)
        Dim RutaCer As String = Path.Combine(Carpeta, Rfc & ".cer")
        Dim RutaKey As String = Path.Combine(Carpeta, Rfc & ".key")
        File.WriteAllBytes(RutaCer, Cert.GetEncoded())
        File.WriteAllBytes(RutaKey, LlaveCifrada)
        Return (RutaCer, RutaKey)
    End Function

End Module
