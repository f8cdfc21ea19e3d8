Partial Module CfdiTimbrar

    ''' <summary>
    ''' Maps a result code from the stamping service to a Spanish message for the user. The code is
    ''' matched as an exact string. It is never trimmed or parsed as a number, so inputs such as
    ''' "200 " or "0200" reach Case Else. Every path returns a non-Nothing string.
    ''' </summary>
    Public Function Mensajestimbrado(ByVal Codigo As String) As String

        ' Every branch of the Select Case, Case Else included, assigns this variable, so it is
        ' never read unassigned.
        Dim tmpMensaje As String

        ' Select Case runs only the first label that matches. Each label here is distinct, so
        ' their order does not change the result, and a label repeated further down would never be
        ' reached. Codes that fall between listed ones, for example CFDI33146 or CFDI33148, have
        ' no label and get the Case Else text.
        Select Case Codigo
            'TODO ESTO VIENE DE LA DOCUMENTACION DEL TIMBRE.TXT
            Case "200"
                ' The 200 and 201 texts carry no code prefix, so they are assigned directly
                ' instead of going through Replace.
                tmpMensaje = "El Timbre Fiscal Digital fue Generado Correctamente"
            ' As with 200, this text has no code prefix and is assigned directly. A caller that
            ' receives "201" gets exactly this sentence, in the same form the Replace branches
            ' below produce.
            Case "201"
                tmpMensaje = "Folio Fiscal cancelado Satisfactoriamente"
            Case "202"
                ' Replace strips the code and the space after it from the start of the text, so
                ' the user sees only the message. Example: Codigo "202" gives Replace("202 Folio
                ' Fiscal previamente cancelado", "202 ", "") = "Folio Fiscal previamente
                ' cancelado". This only works while the text begins with exactly the code followed
                ' by one space.
                tmpMensaje = Replace("202 Folio Fiscal previamente cancelado", Codigo & " ", "")
            ' Inside this branch Codigo can only be "203", so Codigo & " " is "203 ". Replace
            ' finds that prefix in the literal and returns the text from "Folio Fiscal" onward.
            Case "203"
                tmpMensaje = Replace("203 Folio Fiscal no fue emitido por el RFC que solicito la cancelacion", Codigo & " ", "")
            ' Example: Codigo "204" gives Replace("204 No aplica cancelacion", "204 ", "") = "No
            ' aplica cancelacion". That is a three-word message with no leading or trailing space.
            Case "204"
                tmpMensaje = Replace("204 No aplica cancelacion", Codigo & " ", "")
            ' The cancellation results 201 to 205 are grouped before the error codes. Grouping
            ' only helps reading, since Select Case matches each distinct label regardless of
            ' where it sits.
            Case "205"
                tmpMensaje = Replace("205 Folio Fiscal inexistente", Codigo & " ", "")
            'MENSAJES DE ERROR
            Case "301"
                ' Replace removes every occurrence of the search text, not only a leading one. In
                ' each prefixed literal the code followed by a space appears only at the start, so
                ' only the prefix is dropped. "301 XML mal formado" becomes "XML mal formado".
                tmpMensaje = Replace("301 XML mal formado", Codigo & " ", "")
            Case "302"
                ' The 301 to 308 block follows the same prefix-and-strip pattern. Each literal's
                ' leading digits must equal its own Case label, or Replace would find nothing and
                ' the code would show in the message.
                tmpMensaje = Replace("302 Sello mal formado o Invalido", Codigo & " ", "")
            Case "303"
                tmpMensaje = Replace("303 Sello no corresponde al emisor", Codigo & " ", "")
            Case "304"
                tmpMensaje = Replace("304 Certificado revocado o caduco", Codigo & " ", "")
            Case "305"
                ' Example: Codigo "305" removes "305 " and returns "Fecha emision no esta dentro
                ' de vigencia CSD emisor". The rest of the sentence, including the term CSD, is
                ' passed through untouched.
                tmpMensaje = Replace("305 Fecha emision no esta dentro de vigencia CSD emisor", Codigo & " ", "")
            Case "306"
                ' The parentheses and the spaces inside them are kept in the result. Only the
                ' leading "306 " is removed, because that exact four-character sequence occurs
                ' once in this literal.
                tmpMensaje = Replace("306 Certificado no es tipo CSD ( puede ser FIEL )", Codigo & " ", "")
            Case "307"
                tmpMensaje = Replace("307 CFDI contiene timbre previo", Codigo & " ", "")
            Case "308"
                tmpMensaje = Replace("308 Certificado no expedido por SAT", Codigo & " ", "")
            Case "401"
                ' Digits later in the text, such as the 72 in the parentheses, are left alone. The
                ' search string is "401 " with its trailing space, and that sequence occurs only
                ' at the start.
                tmpMensaje = Replace("401 Fecha y hora de generacion fuera de rango (72 horas)", Codigo & " ", "")
            Case "402"
                tmpMensaje = Replace("402 RFC emisor no se encuentra en regimen contribuyentes", Codigo & " ", "")
            Case "403"
                ' The later digits in this text also stay intact, because only the exact sequence
                ' "403 " is searched for and it appears once, at the beginning.
                tmpMensaje = Replace("403 Fecha emision no es posterior a 2011-01-01", Codigo & " ", "")
            Case "404"
                ' A 404 result is handled like any other code here. This function only maps the
                ' code to text; it does not retry, raise an exception or contact the service.
                tmpMensaje = Replace("404 La pagina del servicio web no esta disponible", Codigo & " ", "")
            Case "500"
                ' Codigo "500" yields "Error interno en el servicio." with its period kept. This
                ' is a different label from "501" further down, which returns a tab-suffixed text
                ' instead.
                tmpMensaje = Replace("500 Error interno en el servicio.", Codigo & " ", "")
            Case "700"
                ' The 700 to 704 block covers user authorization and balance results. Each literal
                ' still begins with its own code, so the stripped message starts directly with the
                ' description.
                tmpMensaje = Replace("700 Error en autorizacion del usuario", Codigo & " ", "")
            Case "701"
                tmpMensaje = Replace("701 No autorizado", Codigo & " ", "")
            Case "702"
                ' The ñ in the literal is an ordinary character to Replace and passes through
                ' unchanged. Only the leading "702 " is removed.
                tmpMensaje = Replace("702 Combinacion de usuario/contraseña invalida", Codigo & " ", "")
            Case "703"
                ' Example: Codigo "703" returns "Saldo insuficiente". Nothing of the code remains
                ' in the output.
                tmpMensaje = Replace("703 Saldo insuficiente", Codigo & " ", "")
            Case "704"
                ' The parenthesised note is part of the returned message. Replace removes only
                ' "704 ", so the parentheses and the text inside them reach the caller.
                tmpMensaje = Replace("704 Usuario distinto del RFC emisor (no aplica para usuarios de tipo agencia)", Codigo & " ", "")
            Case "801"
                tmpMensaje = Replace("801 Version del comprobante en la fecha de emision es invalida", Codigo & " ", "")
            Case "802"
                ' The "3.0" inside this literal is not followed by the search string "802 ", so it
                ' survives. The result is "Version 3.0 del CFDi es obsoleta".
                tmpMensaje = Replace("802 Version 3.0 del CFDi es obsoleta", Codigo & " ", "")
            Case "803"
                tmpMensaje = Replace("803 RFC no tiene validez de obligaciones para emitir CFDIs", Codigo & " ", "")
            Case "901"
                ' The 901 to 908 block describes problems with the request itself. Code 904 is
                ' reached only through the Case "" label further down in this block, not through a
                ' "904" label here.
                tmpMensaje = Replace("901 Solicitud demasiado grande", Codigo & " ", "")
            Case "902"
                tmpMensaje = Replace("902 Solicitud contiene caracteres ilegales", Codigo & " ", "")
            Case "903"
                tmpMensaje = Replace("903 Solicitud no contiene los parametros requeridos", Codigo & " ", "")
            ' In Visual Basic string comparison, Nothing compares equal to "". Both an empty
            ' Codigo and a Nothing Codigo therefore land in this case rather than in Case Else.
            Case ""
                ' This branch uses the literal "904 " instead of Codigo & " ". Here Codigo is ""
                ' or Nothing, so Codigo & " " would be a single space, and Replace would delete
                ' every space in the text, giving "904Solicitudvacia". The literal search string
                ' yields "Solicitud vacia".
                tmpMensaje = Replace("904 Solicitud vacia", "904 ", "")
            Case "905"
                ' After the special Case "" branch, the usual pattern resumes. Codigo is "905"
                ' here, so Codigo & " " is "905 " and the prefix is stripped as in the other
                ' numeric codes.
                tmpMensaje = Replace("905 Metodo de HTTP no permitido", Codigo & " ", "")
            Case "906"
                tmpMensaje = Replace("906 Content-Type no permitido", Codigo & " ", "")
            Case "907"
                tmpMensaje = Replace("907 Encoding no permitido", Codigo & " ", "")
            Case "908"
                ' Even in this longer literal only the leading "908 " is removed. Content-Length
                ' and the rest of the sentence are returned as written.
                tmpMensaje = Replace("908 Content-Length no coincide con el tamano de la solicitud recibida", Codigo & " ", "")
            Case "922"
                ' 922 is the last code in the prefixed form. Codes 921 and 923 appear further down
                ' in the tab-suffixed form, so the listing does not follow numeric order.
                tmpMensaje = Replace("922 Factura timbrada previamente", Codigo & " ", "")

            ' From here on the texts do not begin with the code, so Replace finds nothing to
            ' remove and returns them as written. That includes the vbTab appended to each one, so
            ' callers receive a message ending in a tab character.
            Case "123"
                ' Codigo & " " is "123 ", which the literal does not contain. The caller receives
                ' the text exactly as written: the spaces before the tab are kept and nothing
                ' trims them.
                tmpMensaje = Replace("CSD no está en la Lista de Contribuyentes con Obligación (LCO)    " & vbTab, Codigo & " ", "")
            Case "140"
                ' Here "140 " does not occur in the literal, so Replace changes nothing. The
                ' returned message ends with two spaces followed by a tab.
                tmpMensaje = Replace("El valor del atributo Version no es 3.2  " & vbTab, Codigo & " ", "")
            ' This label matches only "301" followed by a tab character. A plain "301" is caught
            ' by the earlier Case "301" and gets the shorter message.
            Case "301" & vbTab
                ' Codigo & " " here is "301", a tab, then a space. That sequence is not in the
                ' literal, so the longer XSD message comes back unchanged, trailing tab included.
                tmpMensaje = Replace("XML mal formado o no cumple con la validación del XSD del SAT ( algún campo invalido ) " & vbTab, Codigo & " ", "")
            Case "501"
                ' "501" is matched here even though it sits numerically between 500 and 700.
                ' Because every label is distinct, its position among the cases does not affect
                ' which input reaches it.
                tmpMensaje = Replace("Error interno SCD  " & vbTab, Codigo & " ", "")
            ' This label is separate from Case "" above, which also produces a "Solicitud vacia"
            ' text. The two take different inputs and return differently formatted messages.
            Case "904"
                ' Example: Codigo "904" returns "Solicitud vacía" with an accent, two spaces and a
                ' tab. An empty or Nothing Codigo instead returns "Solicitud vacia" with no accent
                ' and no tab.
                tmpMensaje = Replace("Solicitud vacía  " & vbTab, Codigo & " ", "")
            Case "909"
                ' Codigo & " " is "909 ", which this literal does not contain. The accented text
                ' and its trailing spaces and tab are returned as written.
                tmpMensaje = Replace("Núm. Certificado no es numérico  " & vbTab, Codigo & " ", "")
            Case "910"
                ' Codigo & " " is "910 ", which this literal does not contain, so "No hay base de
                ' datos" is returned with its trailing spaces and tab.
                tmpMensaje = Replace("No hay base de datos  " & vbTab, Codigo & " ", "")
            Case "921"
                ' Code 921 is listed here rather than next to 922, which uses the prefixed form
                ' above. The two labels do not interact.
                tmpMensaje = Replace("Contiene Complemento bancario  " & vbTab, Codigo & " ", "")
            Case "923"
                ' The three spaces before the tab are kept in the result. A caller comparing this
                ' message with a trimmed string would need to trim it first.
                tmpMensaje = Replace("Complemento Acreditamiento de IEPS no vigente.   " & vbTab, Codigo & " ", "")


            'CFDI33
            Case "CFDI33101"
                ' The CFDI33 codes must arrive with their full prefix. A bare number such as "101"
                ' has no label and goes to Case Else.
                tmpMensaje = Replace("El campo Fecha no cumple con el patrón requerido." & vbTab, Codigo & " ", "")
            ' For every CFDI33 label, Codigo & " " is a string like "CFDI33102 ". None of these
            ' literals contains it, so Replace returns each text unchanged, ending in a tab.
            Case "CFDI33102"
                tmpMensaje = Replace("El resultado de la digestión debe ser igual al resultado de la desencripción del sello." & vbTab, Codigo & " ", "")
            Case "CFDI33103"
                tmpMensaje = Replace("Si existe el complemento para recepción de pagos el campo FormaPago no debe existir." & vbTab, Codigo & " ", "")
            Case "CFDI33104"
                ' Some CFDI33 literals have two spaces before the tab, as here, and others have
                ' none. The returned string keeps whatever spacing the literal has.
                tmpMensaje = Replace("El campo FormaPago no contiene un valor del catálogo c_FormaPago.  " & vbTab, Codigo & " ", "")
            Case "CFDI33105"
                tmpMensaje = Replace("EL certificado no cumple con alguno de los valores permitidos." & vbTab, Codigo & " ", "")
            Case "CFDI33106"
                tmpMensaje = Replace("El valor de este campo SubTotal excede la cantidad de decimales que soporta la moneda." & vbTab, Codigo & " ", "")
            Case "CFDI33107"
                ' The conditions in these texts, such as the TipoDeComprobante values, are only
                ' described for the user. This function performs no check of the document itself.
                tmpMensaje = Replace("El TipoDeComprobante es I,E o N, el importe registrado en el campo no es igual a la suma de los importes de los conceptos registrados." & vbTab, Codigo & " ", "")
            Case "CFDI33108"
                tmpMensaje = Replace("El TipoDeComprobante es T o P y el importe no es igual a 0, o cero con decimales." & vbTab, Codigo & " ", "")

            Case "CFDI33109"
                tmpMensaje = Replace("El valor registrado en el campo Descuento no es menor o igual que el campo Subtotal." & vbTab, Codigo & " ", "")
            ' Code 33110 ends in two spaces before the tab, unlike its neighbours 33109 and 33111.
            Case "CFDI33110"
                tmpMensaje = Replace("El TipoDeComprobante no es I,E o N, y un concepto incluye el campo descuento.  " & vbTab, Codigo & " ", "")
            Case "CFDI33111"
                tmpMensaje = Replace("El valor del campo Descuento excede la cantidad de decimales que soporta la moneda." & vbTab, Codigo & " ", "")
            Case "CFDI33112"
                tmpMensaje = Replace("El campo Moneda no contiene un valor del catálogo c_Moneda.  " & vbTab, Codigo & " ", "")
            Case "CFDI33113"
                ' The single quotes around 1 need no escaping inside a Visual Basic double-quoted
                ' literal, so they appear in the message as written.
                tmpMensaje = Replace("El campo TipoCambio no tiene el valor '1' y la moneda indicada es MXN." & vbTab, Codigo & " ", "")
            Case "CFDI33114"
                tmpMensaje = Replace("El campo TipoCambio se debe registrar cuando el campo Moneda tiene un valor distinto de MXN y XXX.  " & vbTab, Codigo & " ", "")
            Case "CFDI33115"
                tmpMensaje = Replace("El campo TipoCambio no se debe registrar cuando el campo Moneda tiene el valor XXX." & vbTab, Codigo & " ", "")
            Case "CFDI33116"
                tmpMensaje = Replace("El campo TipoCambio no cumple con el patrón requerido." & vbTab, Codigo & " ", "")
            Case "CFDI33117"
                tmpMensaje = Replace("Cuando el valor del campo TipoCambio se encuentre fuera de los límites establecidos, debe existir el campo Confirmacion." & vbTab, Codigo & " ", "")

            Case "CFDI33118"
                ' This is the longest literal in the list, and it is returned whole. Replace only
                ' searches for "CFDI33118 ", which does not occur in it.
                tmpMensaje = Replace("El campo Total no corresponde con la suma del subtotal, menos los descuentos aplicables, más las contribuciones recibidas (impuestos trasladados - federales o locales, derechos, productos, aprovechamientos, aportaciones de seguridad social, contribuciones de mejoras) menos los impuestos retenidos." & vbTab, Codigo & " ", "")
            Case "CFDI33119"
                tmpMensaje = Replace("Cuando el valor del campo Total se encuentre fuera de los límites establecidos, debe existir el campo Confirmacion." & vbTab, Codigo & " ", "")
            Case "CFDI33120"
                tmpMensaje = Replace("El campo TipoDeComprobante, no contiene un valor del catálogo c_TipoDeComprobante." & vbTab, Codigo & " ", "")
            Case "CFDI33121"
                tmpMensaje = Replace("El campo MetodoPago, no contiene un valor del catálogo c_MetodoPago." & vbTab, Codigo & " ", "")
            Case "CFDI33122"
                ' The mention of PIP and of the payment receipt complement is message text only.
                ' No branch here inspects MetodoPago.
                tmpMensaje = Replace("Cuando se tiene el valor PIP en el campo MetodoPago y el valor en el campo TipoDeComprobante es I ó E, el CFDI debe contener un complemento de recibo de pago." & vbTab, Codigo & " ", "")
            Case "CFDI33123"
                tmpMensaje = Replace("Se debe omitir el campo MetodoPago cuando el TipoDeComprobante es T o P." & vbTab, Codigo & " ", "")
            Case "CFDI33124"
                tmpMensaje = Replace("Si existe el complemento para recepción de pagos en este CFDI el campo MetodoPago no debe existir." & vbTab, Codigo & " ", "")
            Case "CFDI33125"
                tmpMensaje = Replace("El campo LugarExpedicion, no contiene un valor del catálogo c_CodigoPostal." & vbTab, Codigo & " ", "")
            Case "CFDI33126"
                tmpMensaje = Replace("El campo Confirmacion no debe existir cuando los atributos TipoCambio y/o Total están dentro del rango permitido." & vbTab, Codigo & " ", "")
            Case "CFDI33127"
                ' Codes 33127 and 33128 both concern the confirmation number; one reports it
                ' invalid, the other reports it already used.
                tmpMensaje = Replace("Número de confirmación inválido." & vbTab, Codigo & " ", "")
            Case "CFDI33128"
                tmpMensaje = Replace("Número de confirmación utilizado previamente." & vbTab, Codigo & " ", "")

            Case "CFDI33129"
                tmpMensaje = Replace("El campo TipoRelacion, no contiene un valor del catálogo c_TipoRelacion." & vbTab, Codigo & " ", "")
            Case "CFDI33130"
                tmpMensaje = Replace("El campo RegimenFiscal, no contiene un valor del catálogo c_RegimenFiscal." & vbTab, Codigo & " ", "")
            Case "CFDI33131"
                tmpMensaje = Replace("La clave del campo RegimenFiscal debe corresponder con el tipo de persona (fisica o moral)." & vbTab, Codigo & " ", "")
            Case "CFDI33132"
                tmpMensaje = Replace("Este RFC del receptor no existe en la lista de RFC inscritos no cancelados del SAT." & vbTab, Codigo & " ", "")
            Case "CFDI33133"
                tmpMensaje = Replace("El campo ResidenciaFiscal, no contiene un valor del catálogo c_Pais." & vbTab, Codigo & " ", "")
            Case "CFDI33134"
                tmpMensaje = Replace("El RFC del receptor es de un RFC registrado en el SAT o un RFC genérico nacional y existe el campo ResidenciaFiscal." & vbTab, Codigo & " ", "")
            Case "CFDI33135"
                tmpMensaje = Replace("El valor del campo ResidenciaFiscal no puede ser MEX." & vbTab, Codigo & " ", "")

            Case "CFDI33136"
                ' The literal is returned exactly as typed, word for word, because Replace finds
                ' no "CFDI33136 " in it.
                tmpMensaje = Replace("Se debe registrar un valor de acuerdo al catálogo c_Pais en en el campo ResidenciaFiscal, cuando en el en el campo NumRegIdTrib se registre información." & vbTab, Codigo & " ", "")
            Case "CFDI33137"
                tmpMensaje = Replace("El valor del campo es un RFC inscrito no cancelado en el SAT o un RFC genérico nacional, y se registró el campo NumRegIdTrib." & vbTab, Codigo & " ", "")
            Case "CFDI33138"
                tmpMensaje = Replace("Para registrar el campo NumRegIdTrib, el CFDI debe contener el complemento de comercio exterior y el RFC del receptor debe ser un RFC genérico extranjero." & vbTab, Codigo & " ", "")
            Case "CFDI33139"
                tmpMensaje = Replace("El campo NumRegIdTrib no cumple con el patrón correspondiente.  " & vbTab, Codigo & " ", "")
            Case "CFDI33140"
                tmpMensaje = Replace("El campo UsoCFDI, no contiene un valor del catálogo c_UsoCFDI." & vbTab, Codigo & " ", "")
            Case "CFDI33141"
                tmpMensaje = Replace("La clave del campo UsoCFDI debe corresponder con el tipo de persona (fisica o moral)." & vbTab, Codigo & " ", "")
            Case "CFDI33142"
                tmpMensaje = Replace("El campo ClaveProdServ, no contiene un valor del catálogo c_ClaveProdServ." & vbTab, Codigo & " ", "")
            Case "CFDI33143"
                tmpMensaje = Replace("No existe el complemento requerido para el valor de ClaveProdServ." & vbTab, Codigo & " ", "")
            Case "CFDI33144"
                tmpMensaje = Replace("No está declarado el impuesto relacionado con el valor de ClaveProdServ." & vbTab, Codigo & " ", "")
            Case "CFDI33145"
                ' Code 33146 is the first gap in the CFDI33 numbering, so it goes to Case Else.
                tmpMensaje = Replace("El campo ClaveUnidad no contiene un valor del catálogo c_ClaveUnidad." & vbTab, Codigo & " ", "")

            ' The numbering skips some values, such as CFDI33146 and CFDI33148, and those codes
            ' fall through to Case Else.
            Case "CFDI33147"
                tmpMensaje = Replace("El valor valor del campo ValorUnitario debe ser mayor que cero (0) cuando el tipo de comprobante es Ingreso, Egreso o Nomina." & vbTab, Codigo & " ", "")
            Case "CFDI33149"
                ' This text is repeated word for word under CFDI33176 further down. Either code
                ' produces the same message.
                tmpMensaje = Replace("El valor del campo Importe no se encuentra entre el limite inferior y superior permitido." & vbTab, Codigo & " ", "")
            Case "CFDI33150"
                tmpMensaje = Replace("El valor del campo Descuento debe tener hasta la cantidad de decimales que tenga registrado el atributo importe del concepto." & vbTab, Codigo & " ", "")
            Case "CFDI33151"
                tmpMensaje = Replace("El valor del campo Descuento es mayor que el campo Importe." & vbTab, Codigo & " ", "")

            'CONCEPTOS

            Case "CFDI33152"
                ' No label exists for CFDI33153, so that code reaches Case Else instead of a tax
                ' message.
                tmpMensaje = Replace("En caso de utilizar el nodo Impuestos en un concepto, se deben incluir impuestos  de traslado y/o retenciones." & vbTab, Codigo & " ", "")

            'Concepto - Impuesto - Traslado

            Case "CFDI33154"
                tmpMensaje = Replace("El valor del campo Base que corresponde a Traslado debe ser mayor que cero." & vbTab, Codigo & " ", "")
            Case "CFDI33155"
                tmpMensaje = Replace("El valor del campo Impuesto que corresponde a Traslado no contiene un valor del catálogo c_Impuesto." & vbTab, Codigo & " ", "")
            Case "CFDI33156"
                tmpMensaje = Replace("El valor del campo TipoFactor que corresponde a Traslado no contiene un valor del catálogo c_TipoFactor." & vbTab, Codigo & " ", "")
            Case "CFDI33157"
                tmpMensaje = Replace("Si el valor registrado en el campo TipoFactor que corresponde a Traslado es Exento no se deben registrar los campos TasaOCuota ni Importe." & vbTab, Codigo & " ", "")
            Case "CFDI33158"
                tmpMensaje = Replace("Si el valor registrado en el campo TipoFactor que corresponde a Traslado es Tasa o Cuota, se deben registrar los campos TasaOCuota e Importe." & vbTab, Codigo & " ", "")
            Case "CFDI33159"
                tmpMensaje = Replace("El valor del campo TasaOCuota que corresponde a Traslado no contiene un valor del catálogo c_TasaOcuota o se encuentra fuera de rango." & vbTab, Codigo & " ", "")
            ' CFDI33160 has no label between this case and CFDI33159, so it returns the Case Else
            ' text.
            Case "CFDI33161"
                tmpMensaje = Replace("El valor del campo Importe o que corresponde a Traslado no se encuentra entre el limite inferior y superior permitido." & vbTab, Codigo & " ", "")

            'Concepto - Impuesto - Retención

            Case "CFDI33163"
                tmpMensaje = Replace("El valor del campo Base que corresponde a Retención debe ser mayor que cero." & vbTab, Codigo & " ", "")
            Case "CFDI33164"
                tmpMensaje = Replace("El valor del campo Impuesto que corresponde a Retención no contiene un valor del catálogo c_Impuesto." & vbTab, Codigo & " ", "")
            Case "CFDI33165"
                tmpMensaje = Replace("El valor del campo TipoFactor que corresponde a Retención no contiene un valor del catálogo c_TipoFactor." & vbTab, Codigo & " ", "")
            Case "CFDI33166"
                tmpMensaje = Replace("Si el valor registrado en el campo TipoFactor que corresponde a Retención debe ser distinto de Exento." & vbTab, Codigo & " ", "")
            Case "CFDI33167"
                tmpMensaje = Replace("El valor del campo TasaOCuota que corresponde a Retención, no contiene un valor del catálogo c_TasaOcuota o se encuentra fuera de rango." & vbTab, Codigo & " ", "")
            ' No label exists for CFDI33168, so that code returns the Case Else text.
            Case "CFDI33169"
                tmpMensaje = Replace("El valor del campo Importe que corresponde a Retención no se encuentra entre el limite inferior y superior permitido." & vbTab, Codigo & " ", "")
            Case "CFDI33170"
                ' The texts for 33170 and 33171 reappear under 33177 and 33178.
                tmpMensaje = Replace("El número de pedimento es inválido." & vbTab, Codigo & " ", "")
            Case "CFDI33171"
                tmpMensaje = Replace("El NumeroPedimento no debe existir si se incluye el complemento de comercio exterior." & vbTab, Codigo & " ", "")
            Case "CFDI33172"
                ' CFDI33172 carries the same text as CFDI33142, and CFDI33177 and CFDI33178 repeat
                ' CFDI33170 and CFDI33171. The message alone does not tell the user which of these
                ' codes was received.
                tmpMensaje = Replace("El campo ClaveProdServ, no contiene un valor del catálogo c_ClaveProdServ." & vbTab, Codigo & " ", "")

            ' CFDI33173 to CFDI33175 have no labels and fall to Case Else.
            Case "CFDI33176"
                tmpMensaje = Replace("El valor del campo Importe no se encuentra entre el limite inferior y superior permitido." & vbTab, Codigo & " ", "")
            Case "CFDI33177"
                tmpMensaje = Replace("El número de pedimento es inválido." & vbTab, Codigo & " ", "")
            Case "CFDI33178"
                tmpMensaje = Replace("El NumeroPedimento no debe existir si se incluye el complemento de comercio exterior." & vbTab, Codigo & " ", "")
            Case "CFDI33179"
                tmpMensaje = Replace("Cuando el TipoDeComprobante sea T o P, el elemento Impuestos no debe existir." & vbTab, Codigo & " ", "")
            Case "CFDI33180"
                tmpMensaje = Replace("El valor del campo TotalImpuestosRetenidos debe tener hasta la cantidad de decimales que soporte la moneda." & vbTab, Codigo & " ", "")
            Case "CFDI33181"
                tmpMensaje = Replace("El valor del campo TotalImpuestosRetenidos debe ser igual a la suma de los importes registrados en el elemento hijo Retencion." & vbTab, Codigo & " ", "")
            Case "CFDI33182"
                tmpMensaje = Replace("El valor del campo TotalImpuestosTrasladados debe tener hasta la cantidad de decimales que soporte la moneda." & vbTab, Codigo & " ", "")
            Case "CFDI33183"
                tmpMensaje = Replace("El valor del campo TotalImpuestosTrasladados no es igual a la suma de los importes registrados en el elemento hijo Traslado." & vbTab, Codigo & " ", "")
            Case "CFDI33184"
                ' This text also appears under CFDI33187, so the two codes give identical
                ' messages.
                tmpMensaje = Replace("Debe existir el campo TotalImpuestosRetenidos." & vbTab, Codigo & " ", "")
            Case "CFDI33185"
                ' CFDI33191 returns this same catalogue message, so the two codes produce
                ' identical messages.
                tmpMensaje = Replace("El campo Impuesto no contiene un valor del catálogo c_Impuesto." & vbTab, Codigo & " ", "")
            Case "CFDI33186"
                tmpMensaje = Replace("Debe haber sólo un registro por cada tipo de impuesto retenido." & vbTab, Codigo & " ", "")
            Case "CFDI33187"
                tmpMensaje = Replace("Debe existir el campo TotalImpuestosRetenidos." & vbTab, Codigo & " ", "")
            ' CFDI33188 has no label and falls to Case Else.
            Case "CFDI33189"
                tmpMensaje = Replace("El campo Importe correspondiente a Retención no es igual a la suma de los importes de los impuestos retenidos registrados en los conceptos donde el impuesto sea igual al campo impuesto de este elemento." & vbTab, Codigo & " ", "")
            Case "CFDI33190"
                tmpMensaje = Replace("Debe existir el campo TotalImpuestosTrasladados." & vbTab, Codigo & " ", "")
            Case "CFDI33191"
                tmpMensaje = Replace("El campo Impuesto no contiene un valor del catálogo c_Impuesto." & vbTab, Codigo & " ", "")
            Case "CFDI33192"
                tmpMensaje = Replace("Debe haber sólo un registro con la misma combinación de impuesto, factor y tasa por cada traslado." & vbTab, Codigo & " ", "")
            Case "CFDI33193"
                tmpMensaje = Replace("El valor seleccionado debe corresponder a un valor del catalogo donde la columna impuesto corresponda con el campo impuesto y la columna factor corresponda con el campo TipoFactor." & vbTab, Codigo & " ", "")
            ' CFDI33194 has no label and falls to Case Else. This is the last listed code.
            Case "CFDI33195"
                tmpMensaje = Replace("El campo Importe correspondiente a Traslado no es igual a la suma de los importes de los impuestos trasladados registrados en los conceptos donde el impuesto del concepto sea igual al campo impuesto de este elemento y la TasaOCuota del concepto sea igual al campo TasaOCuota de este elemento." & vbTab, Codigo & " ", "")
            ' Any code without a label ends here, including unlisted service codes and codes with
            ' surrounding spaces or tabs other than the single "301" & vbTab form.
            Case Else
                ' This fixed text is assigned without Replace and does not include the code that
                ' was received. A caller that needs to report the unknown code must keep Codigo
                ' itself.
                tmpMensaje = "Codigo Incorrecto Recibido como Respuesta"
        End Select
        ' Assigning to the function name sets its return value. The function ends right after, so
        ' this is the value the caller gets.
        Mensajestimbrado = tmpMensaje
    End Function
End Module
