' Stand-in for JavaScience's opensslkey (outside code that no package registry serves). Only the two
' members that src/CFDI_x4.ConceptosYSellado.vb calls. It reads a key file in DER form the way
' opensslkey's DecodeDERKey does and gives the RSA key as .NET's RSAKeyValue XML (RSA.ToXmlString),
' on Portable.BouncyCastle. A SAT CSD .key is a DER PKCS#8 EncryptedPrivateKeyInfo that the password
' opens.

Imports System.IO
Imports System.Security.Cryptography
Imports Org.BouncyCastle.Asn1
Imports Org.BouncyCastle.Asn1.Pkcs
Imports Org.BouncyCastle.Asn1.X509
Imports Org.BouncyCastle.Crypto
Imports Org.BouncyCastle.Crypto.Parameters
Imports Org.BouncyCastle.Security

Namespace JavaScience

    Public Class opensslkey

        ''' <summary>
        ''' Reads a DER key file in any of the forms DecodeDERKey accepts: X.509 SubjectPublicKeyInfo
        ''' (public key), PKCS#1 RSAPrivateKey, PKCS#8 PrivateKeyInfo, or PKCS#8
        ''' EncryptedPrivateKeyInfo opened with Pass. Returns the key as RSAKeyValue XML (the private
        ''' parts too when the file holds a private key), or "" when the file is none of them.
        ''' </summary>
        Public Shared Function DevuelveDecodeDERKey(ByVal KeyFile As String, ByVal Pass As String) As String
            Dim keyblob As Byte() = File.ReadAllBytes(KeyFile)
            Dim llave As AsymmetricKeyParameter = Nothing

            Dim secuencia As Asn1Sequence = Nothing
            Try
                secuencia = Asn1Sequence.GetInstance(Asn1Object.FromByteArray(keyblob))
            Catch ex As Exception
                Return ""
            End Try

            ' X.509 SubjectPublicKeyInfo: SEQUENCE { AlgorithmIdentifier, BIT STRING }
            If secuencia.Count = 2 AndAlso TypeOf secuencia(1) Is DerBitString Then
                Try
                    llave = PublicKeyFactory.CreateKey(SubjectPublicKeyInfo.GetInstance(secuencia))
                Catch ex As Exception
                    llave = Nothing
                End Try
            End If

            ' PKCS#8 EncryptedPrivateKeyInfo: SEQUENCE { AlgorithmIdentifier, OCTET STRING }
            If llave Is Nothing AndAlso secuencia.Count = 2 AndAlso TypeOf secuencia(1) Is Asn1OctetString Then
                llave = PrivateKeyFactory.DecryptKey(If(Pass, "").ToCharArray(), keyblob)
            End If

            ' PKCS#1 RSAPrivateKey: SEQUENCE { version, n, e, d, p, q, dp, dq, qinv }
            If llave Is Nothing AndAlso secuencia.Count = 9 Then
                Dim rsaLlave As RsaPrivateKeyStructure = RsaPrivateKeyStructure.GetInstance(secuencia)
                llave = New RsaPrivateCrtKeyParameters(rsaLlave.Modulus, rsaLlave.PublicExponent, rsaLlave.PrivateExponent,
                                                       rsaLlave.Prime1, rsaLlave.Prime2, rsaLlave.Exponent1,
                                                       rsaLlave.Exponent2, rsaLlave.Coefficient)
            End If

            ' PKCS#8 PrivateKeyInfo: SEQUENCE { version, AlgorithmIdentifier, OCTET STRING [, attributes] }
            If llave Is Nothing AndAlso secuencia.Count >= 3 Then
                llave = PrivateKeyFactory.CreateKey(PrivateKeyInfo.GetInstance(secuencia))
            End If

            If llave Is Nothing Then Return ""
            Return XmlDeLlave(llave)
        End Function

        ''' <summary>
        ''' Opens a PKCS#8 EncryptedPrivateKeyInfo file (the SAT's .key) with Pass and returns the RSA
        ''' private key as RSAKeyValue XML. A wrong password throws, as the decryption fails.
        ''' </summary>
        Public Shared Function DevuelveXMLDeLlavePrivada(ByVal KeyFile As String, ByVal Pass As String) As String
            Dim keyblob As Byte() = File.ReadAllBytes(KeyFile)
            Dim llave As AsymmetricKeyParameter = PrivateKeyFactory.DecryptKey(If(Pass, "").ToCharArray(), keyblob)
            Return XmlDeLlave(llave)
        End Function

        Private Shared Function XmlDeLlave(ByVal llave As AsymmetricKeyParameter) As String
            Dim parametros As RSAParameters
            If llave.IsPrivate Then
                parametros = DotNetUtilities.ToRSAParameters(CType(llave, RsaPrivateCrtKeyParameters))
            Else
                parametros = DotNetUtilities.ToRSAParameters(CType(llave, RsaKeyParameters))
            End If
            Using rsa As New RSACryptoServiceProvider()
                rsa.PersistKeyInCsp = False
                rsa.ImportParameters(parametros)
                Return rsa.ToXmlString(llave.IsPrivate)
            End Using
        End Function

    End Class

End Namespace
