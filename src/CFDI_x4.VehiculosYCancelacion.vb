' Builds the fiscal-legend, used-vehicle and vehicle-sale complements of the CFDI, and adds
' helpers that read cancellation receipts, convert certificates and keys to PEM, and convert to
' and from Base64. Every complement follows one path: a Serializar method writes the object with
' XmlSerializer to a new temp file under its own prefix. A DevuelveNodo method loads that file,
' deletes it, drops the redundant xmlns declaration and returns the root element. An
' AgregaSchemaLocation method then appends the matching namespace and XSD pair to a CFDI already
' saved on disk. AgregaLeyenda calls must come before AgregaDatosLeyendaFiscal, and customs
' records must come before AgregaVehiculoUsuado, because both of these later calls take a snapshot
' of the collected items.
Partial Public Class CFDI_x4


    ''' <summary>
    ''' Writes the INE complement to a fresh temp file and returns its path, leaving that file for
    ''' the caller to load and delete. The ine prefix registered here is the one the serializer puts
    ''' on the output elements.
    ''' </summary>
    Private Function SerializarINE(ineComplemento As INE) As String
        '# ============================================
        Dim PathEjecutable As String = System.Environment.CurrentDirectory
        Dim PathComplemento As String = System.IO.Path.GetTempFileName

        ' GetTempFileName has already created an empty file at this path, so it is removed and the
        ' writer then creates the file itself.
        If System.IO.File.Exists(PathComplemento) Then IO.File.Delete(PathComplemento)

        Dim writer As New Xml.XmlTextWriter(PathComplemento, System.Text.Encoding.UTF8)
        Dim ns As New Xml.Serialization.XmlSerializerNamespaces()
        '# ============================================

        ns.Add("ine", "http://www.sat.gob.mx/ine")

        Dim serializer As New Xml.Serialization.XmlSerializer(GetType(INE))
        ' The writer is closed in Finally so the file is flushed and released even when Serialize
        ' throws, which lets the caller open and delete it afterwards.
        Try
            serializer.Serialize(writer, ineComplemento, ns)
        Finally
            writer.Close()
        End Try
        writer = Nothing
        ns = Nothing
        Return PathComplemento
    End Function

    ''' <summary>
    ''' Reopens the saved CFDI and finds the root attribute whose local name is schemaLocation,
    ''' whatever its prefix. It appends the leyendasFiscales namespace and XSD as one
    ''' space-separated pair, then saves to the same path. A root without schemaLocation leaves
    ''' FirstOrDefault returning Nothing, and SetValue then throws. Each call appends the pair
    ''' again.
    ''' </summary>
    Private Sub AgregaSchemaLocationLeyendasFiscales(cfdi As String)
        Dim xml = System.Xml.Linq.XDocument.Load(cfdi)
        Dim schemaLocation = xml.Root.Attributes().FirstOrDefault(Function(x) x.Name.LocalName.Equals("schemaLocation"))
        Dim nameSpaces As String = "http://www.sat.gob.mx/leyendasFiscales http://www.sat.gob.mx/sitio_internet/cfd/leyendasFiscales/leyendasFisc.xsd"
        schemaLocation.SetValue(schemaLocation.Value + " " + nameSpaces)
        xml.Save(cfdi)
    End Sub



    ''' <summary>
    ''' Adds one legend with disposicionFiscal upper-cased, then rebuilds cLeyendas from the whole
    ''' list, so the array holds every legend added so far, duplicates included. A Nothing
    ''' disposicionFiscal throws at ToUpper before anything is added.
    ''' </summary>
    Public Sub AgregaLeyenda(disposicionFiscal As String, norma As String, textoLeyenda As String)

        Leyenda.Add(New LeyendasFiscalesLeyenda With {
            .disposicionFiscal = disposicionFiscal.ToUpper,
            .norma = norma,
            .textoLeyenda = textoLeyenda
            })

        cLeyendas = Leyenda.ToArray()

    End Sub

    ''' <summary>
    ''' Keeps a reference to the cLeyendas array as it stands now. Because AgregaLeyenda replaces
    ''' cLeyendas with a new array each time, legends added after this call only reach
    ''' cLeyendaFiscal if this method is called again.
    ''' </summary>
    Public Sub AgregaDatosLeyendaFiscal()

        Me.mTieneLeyenda = True
        cLeyendaFiscal = New LeyendasFiscales()
        With cLeyendaFiscal
            .version = "1.0"
            .Leyenda = Me.cLeyendas
        End With
    End Sub


    ''' <summary>
    ''' Serializes cLeyendaFiscal and returns its root element. The element still belongs to
    ''' XmlComplemento, so placing it in another XmlDocument requires ImportNode.
    ''' </summary>
    Private Function DevuelveNodoLeyendas() As Xml.XmlElement

        Dim XmlComplemento As New Xml.XmlDocument
        ' Declared outside the Try so the Catch can still reach the temp path. It stays Nothing if
        ' serialization itself throws, which is why the Catch checks for Nothing.
        Dim Complemento As String = Nothing

        Try

            Complemento = Me.SerializarLeyenda(Me.cLeyendaFiscal)
            XmlComplemento.Load(Complemento)
            ' The temp file is deleted after it has loaded, or in the Catch if loading fails.
            If IO.File.Exists(Complemento) Then IO.File.Delete(Complemento)

        Catch ex As Exception
            If Complemento IsNot Nothing AndAlso IO.File.Exists(Complemento) Then IO.File.Delete(Complemento)
            Throw
        End Try

        ' The qualified name must match the prefix registered in SerializarLeyenda. If serializing
        ' or loading failed, the Catch rethrows the error.
        XmlComplemento.GetElementsByTagName("leyendasFisc:LeyendasFiscales")(0).Attributes.RemoveNamedItem("xmlns:leyendasFisc")

        Return XmlComplemento.DocumentElement

    End Function

    ''' <summary>
    ''' Uses the same temp-file serialization as SerializarINE, with the leyendasFisc prefix bound
    ''' to the leyendasFiscales namespace.
    ''' </summary>
    Private Function SerializarLeyenda(leyendaFiscal As LeyendasFiscales) As String

        Dim PathEjecutable As String = System.Environment.CurrentDirectory
        Dim PathComplemento As String = System.IO.Path.GetTempFileName

        If System.IO.File.Exists(PathComplemento) Then IO.File.Delete(PathComplemento)

        Dim writer As New Xml.XmlTextWriter(PathComplemento, System.Text.Encoding.UTF8)
        Dim ns As New Xml.Serialization.XmlSerializerNamespaces()

        ns.Add("leyendasFisc", "http://www.sat.gob.mx/leyendasFiscales")

        Dim serializer As New Xml.Serialization.XmlSerializer(GetType(LeyendasFiscales))

        Try
            serializer.Serialize(writer, leyendaFiscal, ns)
        Finally
            writer.Close()
        End Try
        writer = Nothing
        ns = Nothing

        Return PathComplemento

    End Function

    ''' <summary>
    ''' Adds one customs record to the list that AgregaVehiculoUsuado copies. Any exception here is
    ''' caught and not passed on, so the list is simply left as it was.
    ''' </summary>
    Public Sub AgregaVehiculoUsadoInformacionAduanera(fecha As Date, numero As String, aduana As String)
        Try
        VehiculoUsadoInformacionAduanera.Add(New t_InformacionAduanera With {
              .fecha = fecha,
              .numero = numero,
              .aduana = aduana
          })
        Catch ex As Exception
        End Try
    End Sub
    Public Sub AgregaVehiculoUsuado(montoAdquisicion As Double, montoEnajenacion As Double, claveVehicular As String, marca As String, tipo As String, modelo As String, numeroMotor As String, numeroSerie As String, NIV As String, valor As Double)
        Try
            Dim InformacionAduanera() As t_InformacionAduanera
            ' With no customs records the property is left as Nothing rather than an empty array,
            ' so XmlSerializer writes no InformacionAduanera elements.
            If Me.VehiculoUsadoInformacionAduanera.Count = 0 Then
                InformacionAduanera = Nothing
            Else
                InformacionAduanera = Me.VehiculoUsadoInformacionAduanera.ToArray
            End If
            ' Each call replaces cVehiculoUsado entirely. The customs list is not cleared here, so
            ' a second call also carries every earlier record.
            cVehiculoUsado = New VehiculoUsado
            With cVehiculoUsado
                .Version = "1.0"
                .montoAdquisicion = montoAdquisicion
                .montoEnajenacion = montoEnajenacion
                .claveVehicular = claveVehicular
                .marca = marca
                .tipo = tipo
                .modelo = modelo
                .numeroMotor = numeroMotor
                .numeroSerie = numeroSerie
                .NIV = NIV
                .valor = valor
                .InformacionAduanera = InformacionAduanera
            End With
        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Follows the same schemaLocation append as AgregaSchemaLocationLeyendasFiscales, using the
    ''' vehiculousado namespace and its XSD.
    ''' </summary>
    Private Sub AgregaSchemaLocationComplementoVehiculoUsado(cfdi As String)
        Dim xml = System.Xml.Linq.XDocument.Load(cfdi)
        Dim schemaLocation = xml.Root.Attributes().FirstOrDefault(Function(x) x.Name.LocalName.Equals("schemaLocation"))
        Dim nameSpaces As String = "http://www.sat.gob.mx/vehiculousado http://www.sat.gob.mx/sitio_internet/cfd/vehiculousado/vehiculousado.xsd"
        schemaLocation.SetValue(schemaLocation.Value + " " + nameSpaces)
        xml.Save(cfdi)
    End Sub

    ''' <summary>
    ''' Returns the root VehiculoUsado element of a serialized copy of cVehiculoUsado, so
    ''' AgregaVehiculoUsuado must have set that field first.
    ''' </summary>
    Private Function DevuelveNodoVehiculoUsado() As Xml.XmlElement
        Dim XmlComplemento As New Xml.XmlDocument

        Try
            Dim Complemento As String = Me.SerializarComplementoVehiculoUsuado(Me.cVehiculoUsado)
            XmlComplemento.Load(Complemento)
            If IO.File.Exists(Complemento) Then IO.File.Delete(Complemento)
        Catch ex As Exception
            Throw
        End Try
        ' The qualified name must match the prefix registered in
        ' SerializarComplementoVehiculoUsuado. A failed load is rethrown by the Catch.
        XmlComplemento.GetElementsByTagName("vehiculousado:VehiculoUsado")(0).Attributes.RemoveNamedItem("xmlns:vehiculousado")
        Return XmlComplemento.DocumentElement
    End Function

    ''' <summary>
    ''' Uses the same temp-file serialization as SerializarINE, with the vehiculousado prefix that
    ''' DevuelveNodoVehiculoUsado looks up by name.
    ''' </summary>
    Private Function SerializarComplementoVehiculoUsuado(vehiculo As VehiculoUsado) As String
        '# ============================================
        Dim PathEjecutable As String = System.Environment.CurrentDirectory
        Dim PathComplemento As String = System.IO.Path.GetTempFileName

        If System.IO.File.Exists(PathComplemento) Then IO.File.Delete(PathComplemento)

        Dim writer As New Xml.XmlTextWriter(PathComplemento, System.Text.Encoding.UTF8)
        Dim ns As New Xml.Serialization.XmlSerializerNamespaces()
        '# ============================================

        ns.Add("vehiculousado", "http://www.sat.gob.mx/vehiculousado")

        Dim serializer As New Xml.Serialization.XmlSerializer(GetType(VehiculoUsado))
        Try
            serializer.Serialize(writer, vehiculo, ns)
        Finally
            writer.Close()
        End Try
        writer = Nothing
        ns = Nothing
        Return PathComplemento
    End Function


    ''' <summary>
    ''' Appends the ventavehiculos namespace and the ventavehiculos11 XSD to the root
    ''' schemaLocation, in the same way as the other schemaLocation methods.
    ''' </summary>
    Private Sub AgregaSchemaLocationVentaVehiculo(cfdi As String)
        Dim xml = System.Xml.Linq.XDocument.Load(cfdi)
        Dim schemaLocation = xml.Root.Attributes().FirstOrDefault(Function(x) x.Name.LocalName.Equals("schemaLocation"))
        Dim nameSpaces As String = "http://www.sat.gob.mx/ventavehiculos http://www.sat.gob.mx/sitio_internet/cfd/ventavehiculos/ventavehiculos11.xsd"
        schemaLocation.SetValue(schemaLocation.Value + " " + nameSpaces)
        xml.Save(cfdi)
    End Sub


    ''' <summary>
    ''' Unlike the other node builders, this one takes the complement as a parameter and sets
    ''' mTieneVentaVehiculo itself. It returns an array of XmlElement with one item instead of a
    ''' single element. Because no return type is declared, the array comes back typed as Object.
    ''' </summary>
    Public Function DevuelveNodoVentaVehiculos(vehiculo As VentaVehiculos)
        Dim XmlComplemento As New Xml.XmlDocument

        Try
            ' The flag is set only after the complement has been serialized and loaded.
            Dim Complemento As String = Me.SerializarVentaVehiculo(vehiculo)
            XmlComplemento.Load(Complemento)
            mTieneVentaVehiculo = True
            If IO.File.Exists(Complemento) Then IO.File.Delete(Complemento)
        Catch ex As Exception
            Throw
        End Try
        ' The qualified name must match the prefix registered in SerializarVentaVehiculo. A failed
        ' load is rethrown by the Catch.
        XmlComplemento.GetElementsByTagName("ventavehiculos:VentaVehiculos")(0).Attributes.RemoveNamedItem("xmlns:ventavehiculos")

        Dim Nodos As New List(Of Xml.XmlElement)
        Nodos.Add(XmlComplemento.DocumentElement)

        Return Nodos.ToArray
    End Function

    ''' <summary>
    ''' Uses the same temp-file serialization as SerializarINE, with the ventavehiculos prefix that
    ''' DevuelveNodoVentaVehiculos searches for.
    ''' </summary>
    Private Function SerializarVentaVehiculo(vehiculo As VentaVehiculos) As String
        '# ============================================
        Dim PathEjecutable As String = System.Environment.CurrentDirectory
        Dim PathComplemento As String = System.IO.Path.GetTempFileName

        If IO.File.Exists(PathComplemento) Then IO.File.Delete(PathComplemento)

        Dim writer As New Xml.XmlTextWriter(PathComplemento, System.Text.Encoding.UTF8)
        Dim ns As New Xml.Serialization.XmlSerializerNamespaces()
        '# ============================================

        ns.Add("ventavehiculos", "http://www.sat.gob.mx/ventavehiculos")

        Dim serializer As New Xml.Serialization.XmlSerializer(GetType(VentaVehiculos))
        Try
            serializer.Serialize(writer, vehiculo, ns)
        Finally
            writer.Close()
        End Try
        writer = Nothing
        ns = Nothing
        Return PathComplemento
    End Function

    ''' <summary>
    ''' Returns the entry of ListadoUUIDPendientes at Posicion, or an empty string when that lookup
    ''' throws for any reason, such as a position out of range.
    ''' </summary>
    Public Function DevuelveUUIDPendienteFINKOK(Posicion As Integer) As String
        Try
            Return Me.ListadoUUIDPendientes(Posicion)
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Parses the certificate in sFileFrom with BouncyCastle's X509CertificateParser and writes it
    ''' as a PEM CERTIFICATE block to sFileTo with ".pem" appended.
    ''' </summary>
    Private Sub CertPEM(sFileFrom As String, sFileTo As String)
        If System.IO.File.Exists(sFileTo + "pem") Then
            System.IO.File.Delete(sFileTo + "pem")
        End If
        Dim v3Cert
        Dim sr As System.IO.Stream
        sr = System.IO.File.OpenRead(sFileFrom)
        Dim cFact As Org.BouncyCastle.X509.X509CertificateParser
        cFact = New Org.BouncyCastle.X509.X509CertificateParser
        v3Cert = cFact.ReadCertificate(sr)
        sr.Close()
        Dim pubkey
        pubkey = v3Cert.GetPublicKey
        v3Cert.GetPublicKey()
        Dim f_certificado As System.IO.TextWriter
        ' StreamWriter truncates any existing file at this path, so an earlier output is
        ' overwritten.
        f_certificado = New System.IO.StreamWriter(sFileTo + ".pem")
        With New Org.BouncyCastle.OpenSsl.PemWriter(f_certificado)
            .WriteObject(v3Cert)
        End With
        f_certificado.Close()
    End Sub

    ''' <summary>
    ''' Decrypts the encrypted private key in sFileFrom with passCSDoFiel. It then writes the key to
    ''' sFileTo with ".pem" appended, encrypted again with the algorithm named in passphrase and the
    ''' password in pass, using a fresh SecureRandom for the salt and IV.
    ''' </summary>
    Private Sub KeyPEM(sFileFrom As String, sFileTo As String, passCSDoFiel As String, pass As String, passphrase As String)
        If System.IO.File.Exists(sFileTo + "key.pem") Then
            System.IO.File.Delete(sFileTo + "key.pem")
        End If
        Dim v1objKey As Byte()
        v1objKey = System.IO.File.ReadAllBytes(sFileFrom)
        Dim v1objPass As String
        v1objPass = passCSDoFiel
        Dim locObjPrivKey As Org.BouncyCastle.Crypto.AsymmetricKeyParameter
        locObjPrivKey = Org.BouncyCastle.Security.PrivateKeyFactory.DecryptKey(v1objPass.ToCharArray(), v1objKey)
        Dim l_llave
        l_llave = New System.IO.StreamWriter(New System.IO.MemoryStream)
        Dim f_llavePrivadapem As System.IO.TextWriter
        f_llavePrivadapem = New System.IO.StreamWriter(sFileTo + ".pem")
        With New Org.BouncyCastle.OpenSsl.PemWriter(f_llavePrivadapem)
            .WriteObject(locObjPrivKey, passphrase, CType(pass, Char()), New Org.BouncyCastle.Security.SecureRandom)
        End With
        f_llavePrivadapem.Close()
    End Sub


    ''' <summary>
    ''' Decrypts the key in the same way as KeyPEM, but writes it to the .pem file as a plain,
    ''' unencrypted PEM private key.
    ''' </summary>
    Private Sub KeyPEMv2(sFileFrom As String, sFileTo As String, passCSDoFiel As String)

        If System.IO.File.Exists(sFileTo + "key.pem") Then
            System.IO.File.Delete(sFileTo + "key.pem")
        End If
        Dim v1objKey As Byte()
        v1objKey = IO.File.ReadAllBytes(sFileFrom)
        Dim v1objPass As String
        v1objPass = passCSDoFiel
        Dim locObjPrivKey As Org.BouncyCastle.Crypto.AsymmetricKeyParameter
        locObjPrivKey = Org.BouncyCastle.Security.PrivateKeyFactory.DecryptKey(v1objPass.ToCharArray, v1objKey)
        Dim l_llave
        l_llave = New System.IO.StreamWriter(New System.IO.MemoryStream)
        Dim f_llavePrivadapem As System.IO.TextWriter
        f_llavePrivadapem = New System.IO.StreamWriter(sFileTo + ".pem")
        With New Org.BouncyCastle.OpenSsl.PemWriter(f_llavePrivadapem)
            .WriteObject(locObjPrivKey)
        End With
        f_llavePrivadapem.Close()
    End Sub
    ''' <summary>
    ''' Returns the text of the first SignatureValue element in the cancellation receipt. A file
    ''' that fails to load, or one without that element, gives an empty string. The match is on the
    ''' qualified name, so an element written as ds:SignatureValue would not be found.
    ''' </summary>
    Public Function DevuelveSelloDigitalCancelacion(RutaAcuse As String) As String
        Try


            Dim xmlDoc As New Xml.XmlDocument
            xmlDoc.Load(RutaAcuse)
            Return xmlDoc.GetElementsByTagName("SignatureValue").Item(0).InnerText
        Catch ex As Exception
            Return ""
        End Try

    End Function

    ''' <summary>
    ''' Returns the Fecha attribute of the first CancelaCFDResult element as raw text. Any load
    ''' failure, or a missing element or attribute, gives an empty string.
    ''' </summary>
    Public Function DevuelveFechaHoraCancelacion(RutaAcuse As String) As String
        Try


            Dim xmlDoc As New Xml.XmlDocument
            xmlDoc.Load(RutaAcuse)
            Return xmlDoc.GetElementsByTagName("CancelaCFDResult").Item(0).Attributes.GetNamedItem("Fecha").Value
        Catch ex As Exception
            Return ""
        End Try

    End Function
    ''' <summary>
    ''' Encodes the UTF-8 bytes of input to Base64 and decodes them straight back, so the result
    ''' equals the UTF-8 bytes of input; for "Ñ" that is the two bytes C3 91.
    ''' </summary>
    Public Function stringToBase64ByteArray(ByVal input As String) As Byte()
        Dim segment As String = Convert.ToBase64String(System.Text.Encoding.UTF8.GetBytes(input))
        Return Convert.FromBase64String(segment)
    End Function
    Private Function ByteArrayToBase64String(ByVal bytes As Byte()) As String
        Return Convert.ToBase64String(bytes, 0, bytes.Length)
    End Function
    ''' <summary>
    ''' Reverses EncodeStrToBase64. Text that is not valid Base64 makes FromBase64String throw
    ''' FormatException, and that exception is passed on to the caller.
    ''' </summary>
    Public Function DecodeBase64ToString(valor As String) As String
        Dim bytes = Convert.FromBase64String(valor)
        Return System.Text.Encoding.UTF8.GetString(bytes)
    End Function
    ''' <summary>
    ''' Gives the Base64 form of the UTF-8 bytes of valor; for example, "Hola" becomes "SG9sYQ==".
    ''' </summary>
    Public Function EncodeStrToBase64(valor As String) As String
        Dim bytes = System.Text.Encoding.UTF8.GetBytes(valor)
        Return Convert.ToBase64String(bytes)
    End Function
End Class
