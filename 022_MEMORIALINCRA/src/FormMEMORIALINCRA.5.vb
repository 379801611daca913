' Partial form code that links the survey form's text boxes to the database dialog FORMBD and sets
' the action code the form leaves behind when it closes. Each database button first reads the
' licence type from the current user's registry, then picks the value for XCPJ and shows the
' licence notices once per session. It then sets FORMBDABA and opens FORMBD modally. COPIA_CAMPOS
' pushes the screen fields into the shared X variables before the dialog opens. When FLAGBDEXP
' comes back True, the handler copies its own subset of those variables back to the screen. The
' remaining buttons store an XTIPO code and close the form.
Imports Bricscad.ApplicationServices
Imports Bricscad.EditorInput
Imports Teigha.DatabaseServices
Imports Teigha.Geometry
Imports Teigha.BoundaryRepresentation
Imports Teigha.Runtime
Imports System.Math
Imports System.Drawing.Color
Imports Microsoft.Win32
Partial Public Class FormMEMORIALINCRA
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Uses FORMBD with FORMBDABA 0 and, on return, refills the property block: property, owner,
    ''' municipality, state, district, registration, certificate and the TXTART field.
    ''' </summary>
    Private Sub CMDBDIM_Click(sender As Object, e As EventArgs) Handles CMDBDIM.Click
        COPIA_CAMPOS()
        ' The IDEV value read here names the per-user subkey opened next, so this read must come
        ' first.
        Dim K1 As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\\VALNERO")
        XIDEV = K1.GetValue("IDEV").ToString
        K1.Close()
        Dim reg As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\\Valnero\\" + XIDEV)
        XITIPO = CInt(reg.GetValue("ITIPOPROT", 0))
        XNSERIE = reg.GetValue("NSERIE", "").ToString
        XNCG = reg.GetValue("NCGC", "").ToString
        reg.Close()
        ' Type 3 or 4 puts the stored NCGC value into XCPJ; any other type, including the default
        ' 0 when ITIPOPROT is absent, puts a fixed constant there.
        If XITIPO = 3 Or XITIPO = 4 Then
            ' FLAGMSG is never reset in this code, so the notices appear only on the first
            ' database click of any button while FLAGMSG stays True.
            If Not FLAGMSG Then MsgBox("LICENÇA ADQUIRIDA PARA >>> " & XNSERIE & " <<<" & vbCrLf & vbCrLf & "ESTE BANCO DE DADOS É ARMAZENADO EM NUVEM " & vbCrLf & "E RESTRITO A ESTE NUMERO DE SERIE")
            FLAGMSG = True
            XCPJ = XNCG
        Else
            If Not FLAGMSG Then MsgBox("VERSÃO DE TESTES 30 DIAS" & vbCrLf & "ESTE BANCO DE DADOS É ARMAZENADO EM NUVEM E COMUM A TODOS OS USUARIOS")
            If Not FLAGMSG Then MsgBox("PARA LICENÇA ADQUIRIDA" & vbCrLf & "O BANCO DE DADOS SERÁ ARMAZENADO EM NUVEM E RESTRITO AO NUMERO DE SERIE")
            FLAGMSG = True
            XCPJ = "00000000000"
        End If
        ' FLAGBDEXP is cleared before the dialog opens, so a True value afterwards can only have
        ' been set while FORMBD was open.
        FLAGBDEXP = False
        FORMBDABA = 0
        Dim frm As New FORMBD
        Application.ShowModalDialog(frm)
        If FLAGBDEXP Then
            TXTIMOVEL.Text = X02
            TXTPROPRIETARIO.Text = X03
            TXTMUNICIPIO.Text = X04
            TXTESTADO.Text = X05
            TXTCOMARCA.Text = X06
            TXTMATRICULA.Text = X07
            TXTCERTIFICA.Text = X08
            TXTART.Text = X74
        End If
    End Sub
    ''' <summary>
    ''' Same licence steps as CMDBDIM, but uses FORMBDABA 1 and returns only the owner name and the
    ''' CPF/CNPJ field.
    ''' </summary>
    Private Sub CMDBDPR_Click(sender As Object, e As EventArgs) Handles CMDBDPR.Click
        COPIA_CAMPOS()
        Dim K1 As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\\VALNERO")
        XIDEV = K1.GetValue("IDEV").ToString
        K1.Close()
        Dim reg As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\\Valnero\\" + XIDEV)
        XITIPO = CInt(reg.GetValue("ITIPOPROT", 0))
        XNSERIE = reg.GetValue("NSERIE", "").ToString
        XNCG = reg.GetValue("NCGC", "").ToString
        reg.Close()
        If XITIPO = 3 Or XITIPO = 4 Then
            If Not FLAGMSG Then MsgBox("LICENÇA ADQUIRIDA PARA >>> " & XNSERIE & " <<<" & vbCrLf & vbCrLf & "ESTE BANCO DE DADOS É ARMAZENADO EM NUVEM " & vbCrLf & "E RESTRITO A ESTE NUMERO DE SERIE")
            FLAGMSG = True
            XCPJ = XNCG
        Else
            If Not FLAGMSG Then MsgBox("VERSÃO DE TESTES 30 DIAS" & vbCrLf & "ESTE BANCO DE DADOS É ARMAZENADO EM NUVEM E COMUM A TODOS OS USUARIOS")
            If Not FLAGMSG Then MsgBox("PARA LICENÇA ADQUIRIDA" & vbCrLf & "O BANCO DE DADOS SERÁ ARMAZENADO EM NUVEM E RESTRITO AO NUMERO DE SERIE")
            FLAGMSG = True
            XCPJ = "00000000000"
        End If
        FLAGBDEXP = False
        FORMBDABA = 1
        Dim frm As New FORMBD
        Application.ShowModalDialog(frm)
        If FLAGBDEXP Then
            TXTPROPRIETARIO.Text = X03
            TXTCPFCNPJ.Text = X09
        End If
    End Sub
    ''' <summary>
    ''' Fills X01–X18 and X71–X74 from the controls. X10 and X16 always get the literal "X".
    ''' </summary>
    Private Sub COPIA_CAMPOS()
        ' Every field is copied into the shared X variables before FORMBD opens, so each database
        ' dialog works with what is currently on screen.
        X01 = TXTCODIGO.Text
        X02 = TXTIMOVEL.Text
        X03 = TXTPROPRIETARIO.Text
        X04 = TXTMUNICIPIO.Text
        X05 = TXTESTADO.Text
        X06 = TXTCOMARCA.Text
        X07 = TXTMATRICULA.Text
        X08 = TXTCERTIFICA.Text
        X09 = TXTCPFCNPJ.Text
        X10 = "X"
        X16 = "X"
        X17 = TXTCNS.Text
        X18 = TXTCINCRA.Text
        X71 = TXTRESPONSAVEL.Text
        X72 = TXTTITULO.Text
        ' For CRT, CFT, CFTA, CAU and RRT, the council code is stored in front of the number. For
        ' example, ComboBox2 "CAU" with TXTCREA "A12" gives X73 "CAUA12". Any other choice, such
        ' as CREA, stores the bare number.
        Select Case ComboBox2.Text
            Case Is = "CRT"
                X73 = ComboBox2.Text & TXTCREA.Text
            Case Is = "CFT"
                X73 = ComboBox2.Text & TXTCREA.Text
            Case Is = "CFTA"
                X73 = ComboBox2.Text & TXTCREA.Text
            Case Is = "CAU"
                X73 = ComboBox2.Text & TXTCREA.Text
            Case Is = "RRT"
                X73 = ComboBox2.Text & TXTCREA.Text
            Case Else
                X73 = TXTCREA.Text
        End Select
        X74 = TXTART.Text
    End Sub
    ''' <summary>
    ''' Uses FORMBDABA 2 for the responsible professional and returns the code, name, title and
    ''' registration. Unlike the other handlers, it clears FLAGBDEXP before reading the registry.
    ''' </summary>
    Private Sub CMDBDRT_Click(sender As Object, e As EventArgs) Handles CMDBDRT.Click
        COPIA_CAMPOS()
        FLAGBDEXP = False

        Dim K1 As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\\VALNERO")
        XIDEV = K1.GetValue("IDEV").ToString
        K1.Close()
        Dim reg As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\\Valnero\\" + XIDEV)
        XITIPO = CInt(reg.GetValue("ITIPOPROT", 0))
        XNSERIE = reg.GetValue("NSERIE", "").ToString
        XNCG = reg.GetValue("NCGC", "").ToString
        reg.Close()
        If XITIPO = 3 Or XITIPO = 4 Then
            If Not FLAGMSG Then MsgBox("LICENÇA ADQUIRIDA PARA >>> " & XNSERIE & " <<<" & vbCrLf & vbCrLf & "ESTE BANCO DE DADOS É ARMAZENADO EM NUVEM " & vbCrLf & "E RESTRITO A ESTE NUMERO DE SERIE")
            FLAGMSG = True
            XCPJ = XNCG
        Else
            If Not FLAGMSG Then MsgBox("VERSÃO DE TESTES 30 DIAS" & vbCrLf & "ESTE BANCO DE DADOS É ARMAZENADO EM NUVEM E COMUM A TODOS OS USUARIOS")
            If Not FLAGMSG Then MsgBox("PARA LICENÇA ADQUIRIDA" & vbCrLf & "O BANCO DE DADOS SERÁ ARMAZENADO EM NUVEM E RESTRITO AO NUMERO DE SERIE")
            FLAGMSG = True
            XCPJ = "00000000000"
        End If

        FORMBDABA = 2
        Dim frm As New FORMBD
        Application.ShowModalDialog(frm)
        If FLAGBDEXP Then
            TXTCODIGO.Text = X01
            TXTRESPONSAVEL.Text = X71
            TXTTITULO.Text = X72


            ' Undoes the prefix added in COPIA_CAMPOS. CFTA must be tested before CFT, because
            ' "CFTA55" also starts with "CFT" and would otherwise split into CFT and "A55". With
            ' the order used here, it gives ComboBox2 "CFTA" and TXTCREA "55".
            If Mid(X73, 1, 4) = "CFTA" Then
                TXTCREA.Text = Mid(X73, 5)
                ComboBox2.Text = Mid(X73, 1, 4)
            ElseIf Mid(X73, 1, 3) = "CFT" Then
                TXTCREA.Text = Mid(X73, 4)
                ComboBox2.Text = Mid(X73, 1, 3)
            ElseIf Mid(X73, 1, 3) = "CRT" Then
                TXTCREA.Text = Mid(X73, 4)
                ComboBox2.Text = Mid(X73, 1, 3)
            ElseIf Mid(X73, 1, 3) = "CAU" Then
                TXTCREA.Text = Mid(X73, 4)
                ComboBox2.Text = Mid(X73, 1, 3)
            ElseIf Mid(X73, 1, 3) = "RRT" Then
                TXTCREA.Text = Mid(X73, 4)
                ComboBox2.Text = Mid(X73, 1, 3)
            Else
                TXTCREA.Text = X73
                ComboBox2.Text = "CREA"
            End If
        End If

    End Sub
    ''' <summary>
    ''' Opens FORMBD with FORMBDABA 3. It does not copy the fields first, does not clear FLAGBDEXP
    ''' and writes nothing back to the form afterwards.
    ''' </summary>
    Private Sub CMDBDVT_Click(sender As Object, e As EventArgs) Handles CMDBDVT.Click
        Dim K1 As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\\VALNERO")
        XIDEV = K1.GetValue("IDEV").ToString
        K1.Close()
        Dim reg As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\\Valnero\\" + XIDEV)
        XITIPO = CInt(reg.GetValue("ITIPOPROT", 0))
        XNSERIE = reg.GetValue("NSERIE", "").ToString
        XNCG = reg.GetValue("NCGC", "").ToString
        reg.Close()
        If XITIPO = 3 Or XITIPO = 4 Then
            If Not FLAGMSG Then MsgBox("LICENÇA ADQUIRIDA PARA >>> " & XNSERIE & " <<<" & vbCrLf & vbCrLf & "ESTE BANCO DE DADOS É ARMAZENADO EM NUVEM " & vbCrLf & "E RESTRITO A ESTE NUMERO DE SERIE")
            FLAGMSG = True
            XCPJ = XNCG
        Else
            If Not FLAGMSG Then MsgBox("VERSÃO DE TESTES 30 DIAS" & vbCrLf & "ESTE BANCO DE DADOS É ARMAZENADO EM NUVEM E COMUM A TODOS OS USUARIOS")
            If Not FLAGMSG Then MsgBox("PARA LICENÇA ADQUIRIDA" & vbCrLf & "O BANCO DE DADOS SERÁ ARMAZENADO EM NUVEM E RESTRITO AO NUMERO DE SERIE")
            FLAGMSG = True
            XCPJ = "00000000000"
        End If
        FORMBDABA = 3
        Dim frm As New FORMBD
        Application.ShowModalDialog(frm)
    End Sub

    Private Sub CMDVIDEOAULA_Click(sender As Object, e As EventArgs) Handles CMDVIDEOAULA.Click
        ' Each closing button sets its own XTIPO code before GR_VAR_REGX runs and the form closes.
        ' This one uses 14.
        XTIPO = 14
        GR_VAR_REGX()
        Me.Close()
    End Sub
    Private Sub CMDCONSULTAI3GEO_Click(sender As Object, e As EventArgs) Handles CMDCONSULTAI3GEO.Click
        ' When VERIFICADADOSX leaves XFLAGVERIFICA True, the handler returns early, so XTIPO stays
        ' as it was and the form remains open.
        Call VERIFICADADOSX()
        If XFLAGVERIFICA Then Exit Sub
        ' Code 81 marks this query. The next handler uses the same check and code 82.
        XTIPO = 81
        GR_VAR_REGX()
        Me.Close()
    End Sub
    Private Sub CMDCONSULTAUMAP_Click(sender As Object, e As EventArgs) Handles CMDCONSULTAUMAP.Click
        Call VERIFICADADOSX()
        If XFLAGVERIFICA Then Exit Sub
        XTIPO = 82
        GR_VAR_REGX()
        Me.Close()
    End Sub
    Private Sub CMDSAIR_Click(eventSender As Object, eventArgs As EventArgs) Handles CMDSAIR.Click
        ' Exit uses XTIPO 0.
        XTIPO = 0
        ' When FLAGOK is True, GR_VAR_REGX runs as in the other closing buttons. Otherwise only
        ' VXTIPO is written.
        If FLAGOK Then
            GR_VAR_REGX()
        Else
            ' Opens or creates the MEMREG key with read-write access to its subtree and stores
            ' XTIPO as a DWORD. In this branch that value is always 0.
            K_MEMREG = Registry.CurrentUser.CreateSubKey(MEMREG, Microsoft.Win32.RegistryKeyPermissionCheck.ReadWriteSubTree)
            K_MEMREG.SetValue("VXTIPO", XTIPO, RegistryValueKind.DWord)
            K_MEMREG.Close()
        End If
        Me.Close()
    End Sub
End Class
