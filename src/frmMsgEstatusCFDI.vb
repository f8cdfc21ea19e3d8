''' <summary>
''' Shows a CFDI's fiscal status from the SAT portal and lets the user cancel its fiscal stamp. On
''' load it checks that movement, UUID, issuer and receiver RFCs and total are filled. It then
''' queries the status through CfdiTimbrar.ActualizaEstatusFiscalDeFactura and fills the portal
''' fields. If data is missing, it disables sending instead. The send handler runs a chain of guards
''' over the system fields (txtsys_*) and the portal fields, each exiting with a message. It then
''' sets the shared NetVariables.Glb_Tipo_Cfdi and calls CfdiTimbrar.CancelacionFiscalV4. Because
''' Load reads the text boxes, the caller must fill them before the form is shown.
''' </summary>
Public Class FrmMsgEstatusCFDI

    Private Sub cmdSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSend.Click

        ' The system value must match "CANCELABLE" exactly, case and spaces included. The portal
        ' value below only has to start with it, in any case.
        If txtsys_EsCancelable.Text <> "CANCELABLE" Then
            MsgBox("El Documento no es CANCELABLE , revise si tiene aplicaciones o su fecha es de otro periodo", MsgBoxStyle.Exclamation, "Atencion")
            Exit Sub
        End If
        ' Example: " cancelable sin aceptación" becomes "CANCELABLE SIN ACEPTACIÓN", so InStr
        ' returns 1 and it passes, while "NO CANCELABLE" returns 4 and is rejected. The dashes
        ' Load writes after a failed query never match, so a failed query stops cancellation here.
        If InStr(UCase(Trim(txtEsCancelable.Text)), "CANCELABLE") <> 1 Then
            MsgBox("El Documento no es CANCELABLE , no es posible cancelar el Timbre Fiscal", MsgBoxStyle.Exclamation, "Portal SAT")
            Exit Sub
        End If

        ' Checking CANCELADO before VIGENTE gives an already cancelled document its own message
        ' instead of the generic non-current one.
        If UCase(Trim(txtEstado.Text)) = "CANCELADO" Then
            MsgBox("El Documento ya ha sido cancelado anteriormente ", MsgBoxStyle.Exclamation, "Portal SAT")
            Exit Sub
        End If

        If UCase(Trim(txtEstado.Text)) <> "VIGENTE" Then
            MsgBox("El Documento no tiene un Estatus VIGENTE, no es posible cancelar el Timbre Fiscal", MsgBoxStyle.Exclamation, "Portal SAT")
            Exit Sub
        End If

        ' The motive key only has to be non-blank; its value is examined further only for "01".
        If Len(Trim(txtsys_CveMotivoCanc.Text)) <= 0 Then
            MsgBox("El Motivo de Cancelacion no es valido", MsgBoxStyle.Exclamation, "Operacion Cancelada")
            Exit Sub
        End If

        '  Si el Movimiento a cancelar usa la clave1 se va a requerir el UUID Anterior que sustituira 
        ' proceso para cancelar con Cve01 Factura genrada con Errores 
        '1) De Detena el Documento y se solicita la autorización de cancelación por parte del receptor 
        '2) Crear una nueva Cotizacion y agregar el Documento que se gerara con el Documento contenido con errores

        If Trim(txtsys_CveMotivoCanc.Text) = "01" Then
            ' For motive 01 the replacement CFDI's UUID is required, but only as non-blank text;
            ' it is not passed to the cancellation call below.
            If Len(Trim(txtSys_NuevoCFDI.Text)) <= 0 Then
                MsgBox("El UUID Relacionado del nuevo CFDI no es Valido " & vbNewLine & " Para el motivo de Cancelacion [01 Comprobante Emitido con Errores con Relacion]" & vbNewLine &
                       " __________________________________" & vbNewLine &
                       " Pasos a seguir " & vbNewLine &
                       " _________________________________" & vbNewLine &
                       " 1) Solicite la Autorización de Cancelacion del Documento " & vbNewLine &
                       " 2) Crea una nueva Cotización para sustituir el Documento " & vbNewLine &
                       " 3) Agregar UUID anterior como  04-Sustitucion de CFDI Previo" & vbNewLine &
                       " 4) Timbra la Cotización generda" & vbNewLine &
                       " 5) Cancela el UUID de la Factura " & vbNewLine &
                       " 6) Revocar el Documento anterior  ", MsgBoxStyle.Exclamation, "Operacion Cancelada")
                Exit Sub
            End If
        End If

        ' TrimEnd followed by Trim leaves the same result as Trim alone; a blank UUID means no
        ' stamp to cancel.
        If txtUUID.Text.TrimEnd().Trim().Length <= 0 Then
            MsgBox("El Documento actual no es Valido , no tiene Timbre Fiscal,Imposible continuar", MsgBoxStyle.Exclamation, "Operacion Cancelada")
            Exit Sub
        End If

        ' The shared global is assigned before the blank check, so it keeps the blank value even
        ' when the method exits here.
        NetVariables.Glb_Tipo_Cfdi = Trim(txtTipoCFDI.Text)
        If Len(Trim(NetVariables.Glb_Tipo_Cfdi)) <= 0 Then
            MsgBox("El Tipo de CFDI no es Valido,Imposible continuar", MsgBoxStyle.Exclamation, "Operacion Cancelada")
            Exit Sub
        End If
        '-----> Llamar directamente a cancelacion
        If CfdiTimbrar.CancelacionFiscalV4(False, txtMovimiento.Text, Trim(txtUUID.Text)) = True Then
            Me.Close()
        End If


    End Sub

    ''' <summary>
    ''' Each call attaches another NoEscribir handler to these boxes, so typing into them is handled
    ''' by Conexiones.NoEscribir.
    ''' </summary>
    Public Sub Bloquear_Text()
        AddHandler txtsysEstatus.KeyPress, AddressOf Conexiones.NoEscribir
        AddHandler txtsys_CveMotivoCanc.KeyPress, AddressOf Conexiones.NoEscribir
        AddHandler txtsys_EsCancelable.KeyPress, AddressOf Conexiones.NoEscribir
        AddHandler txtsys_MotivoCanc.KeyPress, AddressOf Conexiones.NoEscribir
        AddHandler txtSys_NuevoCFDI.KeyPress, AddressOf Conexiones.NoEscribir

        AddHandler txtEsCancelable.KeyPress, AddressOf Conexiones.NoEscribir
        AddHandler txtEstado.KeyPress, AddressOf Conexiones.NoEscribir
        AddHandler txtEstatusCancelacion.KeyPress, AddressOf Conexiones.NoEscribir

    End Sub

    Private Sub FrmMsgEstatusCFDI_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim objResCFDI As New SAT_ConsultaResult()

        lblMsgWSDL.Visible = False
        ' The button is re-enabled on every load and disabled below only when required data is
        ' missing.
        cmdSend.Enabled = True

        ' Shows the replacement-UUID field only for motive 01, the same case the send handler
        ' requires it for.
        If Trim(txtsys_CveMotivoCanc.Text) = "01" Then
            lblNuevoCFDI.Visible = True
            txtSys_NuevoCFDI.Visible = True
        Else
            lblNuevoCFDI.Visible = False
            txtSys_NuevoCFDI.Visible = False
        End If

        ' Or evaluates all five tests; any blank field skips the portal query, leaving the portal
        ' boxes as they were.
        If Len(Trim(txtMovimiento.Text)) <= 0 Or Len(Trim(txtUUID.Text)) <= 0 Or Len(Trim(txtRFC_E.Text)) <= 0 Or
           Len(Trim(txtRFC_R.Text)) <= 0 Or Len(Trim(txtTotal.Text)) <= 0 Then
            MsgBox("Los Datos Requeridos para la Consulta del Estatus del CFDI estan incompletos, " & vbCrLf &
                   "                    no es posible continuar , revise su informacíón", MsgBoxStyle.Exclamation, "Informacion Incompleta")
            cmdSend.Enabled = False
            Exit Sub
        End If

        '---------------------
        objResCFDI = CfdiTimbrar.ActualizaEstatusFiscalDeFactura(Trim(txtMovimiento.Text), Trim(txtUUID.Text),
                     Trim(txtRFC_E.Text), Trim(txtRFC_R.Text), CDbl(Trim(txtTotal.Text)))
        ' Only a ValidacionEFOS of "200" is taken as a successful query; anything else shows
        ' placeholders and a maroon message.
        If objResCFDI.ValidacionEFOS = "200" Then

            txtEsCancelable.Text = objResCFDI.EsCancelable
            txtEstado.Text = objResCFDI.Estado
            txtEstatusCancelacion.Text = objResCFDI.EstatusCancelacion
            lblMsgWSDL.Text = objResCFDI.CodigoEstatus
            lblMsgWSDL.ForeColor = Color.Navy
        Else
            txtEsCancelable.Text = "--------------"
            txtEstado.Text = "--------------"
            txtEstatusCancelacion.Text = "--------------"
            lblMsgWSDL.Text = "No se pudo recuperar la informacion ... "
            lblMsgWSDL.ForeColor = Color.Maroon
        End If
        lblMsgWSDL.Visible = True

    End Sub


    ''' <summary>
    ''' Closes without cancelling anything.
    ''' </summary>
    Private Sub CmdSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdSalir.Click
        Me.Close()
    End Sub

End Class
