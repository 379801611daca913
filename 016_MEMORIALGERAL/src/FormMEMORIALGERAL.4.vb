' Reconfigures the form's input fields for the template chosen in ComboBox10. A 12-character key
' is taken from the combo text, and a single Select Case relabels, shows, hides, resizes and moves
' label/text-box pairs, switches CMDSELECIONARLIMITES and TXT81 to TXT84 on or off, and sets the
' form-level decimal-count fields and the datum. Before a case runs, nothing is reset except TXT11
' and LBL11. Any control a case leaves untouched keeps the state the previous selection gave it,
' so the final layout depends on the order in which templates were picked. The shared fields NCDD,
' NCDC, NCDA, NCDG, IDATUM and XDATUM are always written before the combo or text box that shows
' them.
Partial Public Class FormMEMORIALGERAL
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs on every change of ComboBox10's selection, including one made by code that sets its
    ''' Text or SelectedIndex. Each case changes only the controls it names and has no undo step, so
    ''' switching templates builds on the layout that came before.
    ''' </summary>
    Private Sub ComboBox10_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox10.SelectedIndexChanged

        ' Key that selects the template, compared exactly against the Case labels below.
        Dim XEST As String

        ' Only the first 12 characters count, and surrounding spaces are then trimmed, so a combo
        ' entry can carry extra text after a padded key. Example: "SIMPLES-SP1 x" gives
        ' "SIMPLES-SP1 ", which trims to "SIMPLES-SP1". But "DNIT-BA extra" gives "DNIT-BA extr",
        ' which matches no label and falls to Case Else. The longest keys, such as "GERAL-TM-POA"
        ' and "CARTORIO-BA1", fill all 12 characters. Empty text gives an empty key, which also
        ' lands in Case Else.
        XEST = Trim(Mid(ComboBox10.Text, 1, 12))

        ' TXT11 and LBL11 are the only controls reset before the Select. They are hidden for every
        ' key except SIMPLES-DF, including *OUTROS*, which exits early.
        TXT11.Visible = False
        LBL11.Visible = False
        Select Case XEST
            ' Exits right after the message, so the form keeps the layout, decimals and datum from
            ' the previous selection.
            Case "*OUTROS*"
                MsgBox("Envie o seu MODELO para ser incluido!")
                Exit Sub
            ' Also exits early: only TXT11 and LBL11 change, and everything else stays as the
            ' previous template set it.
            Case "SIMPLES-DF"
                TXT11.Visible = True
                LBL11.Visible = True
                Exit Sub
            ' Only presets three other combos; labels, limit controls and decimal counts are left
            ' as they were. Setting a ComboBox's Text to a string that matches one of its items
            ' selects that item, which can in turn run those combos' own change handlers.
            Case "GERAL-TM-POA"
                ComboBox7.Text = "TM-POA"
                ComboBox4.Text = "51"
                ComboBox3.Text = "S"
            ' Datum layout: TXT06 becomes a fixed, read-only datum box, TXT10 and TXT09 sit side
            ' by side on the row at y = 102, and the 15 to 18 pairs, CMDSELECIONARLIMITES and
            ' TXT81 to TXT84 are all switched off.
            Case "SIMPLES-SP1"
                LBL06.Text = "Datum"
                TXT06.Width = 70
                TXT06.Enabled = False
                ' IDATUM is the index into XLDATUM. XDATUM is read from XLDATUM only after IDATUM
                ' is set, and before TXT06 shows it, so the index, the field and the box agree.
                ' The same three steps with index 3 recur in every case that labels LBL06 as
                ' Datum.
                IDATUM = 3
                XDATUM = XLDATUM(IDATUM)
                TXT06.Text = XDATUM
                ' The default of 45 is written only when TXT10 is empty, so a value the user typed
                ' survives a switch between templates that share this rule.
                If TXT10.Text = "" Then
                    TXT10.Text = "45"
                End If
                LBL10.Visible = True
                TXT10.Visible = True
                TXT10.Enabled = True
                ' Labels sit 17 pixels above their boxes (y = 85 versus y = 102). TXT10 starts at
                ' x = 380 and TXT09 at x = 430, which leaves 50 pixels for TXT10; this case does
                ' not set TXT10's width.
                TXT10.Location = New Point(380, 102)
                LBL10.Location = New Point(380, 85)
                ' LBL09 and TXT09 are both set to 60 pixels and both placed at x = 430, so the
                ' label lines up over its box.
                LBL09.Text = "Extensão"
                LBL09.Visible = True
                TXT09.Visible = True
                LBL09.Width = 60
                TXT09.Width = 60
                TXT09.Location = New Point(430, 102)
                LBL09.Location = New Point(430, 85)
                LBL02.Text = "Denominação"
                TXT02.Width = 400
                LBL07.Text = "Comarca"
                ' Hiding the 15 to 18 pairs removes the extra fields that Case Else, CARTORIO-RN,
                ' CARTORIO-PI, CARTORIO-SC or DNIT may have shown.
                LBL15.Visible = False
                TXT15.Visible = False
                LBL16.Visible = False
                TXT16.Visible = False
                LBL17.Visible = False
                TXT17.Visible = False
                LBL18.Visible = False
                TXT18.Visible = False
                ' The button and its four boxes are switched as one group. Every case except the
                ' two early exits and GERAL-TM-POA sets all five to the same value, so within this
                ' handler they always agree.
                CMDSELECIONARLIMITES.Enabled = False
                TXT81.Enabled = False
                TXT82.Enabled = False
                TXT83.Enabled = False
                TXT84.Enabled = False
                ' Only SIMPLES-SP1, CARTORIO-BA2 and CARTORIO-MG touch LBL81 to LBL84, and only to
                ' disable them. No case here enables them again, so they stay disabled for later
                ' selections even when TXT81 to TXT84 are enabled.
                LBL81.Enabled = False
                LBL82.Enabled = False
                LBL83.Enabled = False
                LBL84.Enabled = False
                ' Each NCD field is assigned before the combo that displays it, so the combo
                ' text always matches the field just set.
                NCDD = 4
                NCDC = 4
                ' SIMPLES-SP1 is the only template that sets NCDG and ComboBox14. Every other
                ' template leaves both as they were.
                NCDG = 0
                ' Each decimal combo is filled by indexing its option list with the field's value,
                ' so NCDD, NCDC and NCDG must be valid indexes into their lists; here they are 4,
                ' 4 and 0.
                ComboBox8.Text = NumDecimalsDOptions(NCDD)
                ComboBox9.Text = NumDecimalsCOptions(NCDC)
                ComboBox14.Text = NumDecimalsGOptions(NCDG)
            ' Same field layout as SIMPLES-SP1, except the boundary limits stay enabled and NCDG
            ' and ComboBox14 are not touched.
            Case "DER-PR"
                LBL06.Text = "Datum"
                TXT06.Width = 70
                TXT06.Enabled = False
                IDATUM = 3
                XDATUM = XLDATUM(IDATUM)
                TXT06.Text = XDATUM
                If TXT10.Text = "" Then
                    TXT10.Text = "45"
                End If
                LBL10.Visible = True
                TXT10.Visible = True
                TXT10.Enabled = True
                TXT10.Location = New Point(380, 102)
                LBL10.Location = New Point(380, 85)
                LBL09.Text = "Extensão"
                LBL09.Visible = True
                TXT09.Visible = True
                LBL09.Width = 60
                TXT09.Width = 60
                TXT09.Location = New Point(430, 102)
                LBL09.Location = New Point(430, 85)
                LBL02.Text = "Denominação"
                TXT02.Width = 400
                LBL07.Text = "Comarca"
                LBL15.Visible = False
                TXT15.Visible = False
                LBL16.Visible = False
                TXT16.Visible = False
                LBL17.Visible = False
                TXT17.Visible = False
                LBL18.Visible = False
                TXT18.Visible = False
                CMDSELECIONARLIMITES.Enabled = True
                TXT81.Enabled = True
                TXT82.Enabled = True
                TXT83.Enabled = True
                TXT84.Enabled = True
                NCDD = 4
                NCDC = 4
                ComboBox8.Text = NumDecimalsDOptions(NCDD)
                ComboBox9.Text = NumDecimalsCOptions(NCDC)
            ' CARTORIO-CE and CARTORIO-MA run identical steps. Both show TXT10 without writing the
            ' default of 45 and without setting LBL10's visibility, so LBL10 shows or hides as the
            ' previous template left it.
            Case "CARTORIO-CE"
                LBL06.Text = "Datum"
                TXT06.Width = 70
                TXT06.Enabled = False
                IDATUM = 3
                XDATUM = XLDATUM(IDATUM)
                TXT06.Text = XDATUM
                TXT10.Visible = True
                TXT10.Enabled = True
                TXT10.Location = New Point(380, 102)
                LBL10.Location = New Point(380, 85)
                LBL09.Text = "Extensão"
                LBL09.Visible = True
                TXT09.Visible = True
                LBL09.Width = 60
                TXT09.Width = 60
                TXT09.Location = New Point(430, 102)
                LBL09.Location = New Point(430, 85)
                LBL02.Text = "Denominação"
                TXT02.Width = 400
                LBL07.Text = "Comarca"
                LBL15.Visible = False
                TXT15.Visible = False
                LBL16.Visible = False
                TXT16.Visible = False
                LBL17.Visible = False
                TXT17.Visible = False
                LBL18.Visible = False
                TXT18.Visible = False
                CMDSELECIONARLIMITES.Enabled = True
                TXT81.Enabled = True
                TXT82.Enabled = True
                TXT83.Enabled = True
                TXT84.Enabled = True
                NCDD = 4
                NCDC = 4
                ComboBox8.Text = NumDecimalsDOptions(NCDD)
                ComboBox9.Text = NumDecimalsCOptions(NCDC)
            ' Step for step the same as CARTORIO-CE.
            Case "CARTORIO-MA"
                LBL06.Text = "Datum"
                TXT06.Width = 70
                TXT06.Enabled = False
                IDATUM = 3
                XDATUM = XLDATUM(IDATUM)
                TXT06.Text = XDATUM
                TXT10.Visible = True
                TXT10.Enabled = True
                TXT10.Location = New Point(380, 102)
                LBL10.Location = New Point(380, 85)
                LBL09.Text = "Extensão"
                LBL09.Visible = True
                TXT09.Visible = True
                LBL09.Width = 60
                TXT09.Width = 60
                TXT09.Location = New Point(430, 102)
                LBL09.Location = New Point(430, 85)
                LBL02.Text = "Denominação"
                TXT02.Width = 400
                LBL07.Text = "Comarca"
                LBL15.Visible = False
                TXT15.Visible = False
                LBL16.Visible = False
                TXT16.Visible = False
                LBL17.Visible = False
                TXT17.Visible = False
                LBL18.Visible = False
                TXT18.Visible = False
                CMDSELECIONARLIMITES.Enabled = True
                TXT81.Enabled = True
                TXT82.Enabled = True
                TXT83.Enabled = True
                TXT84.Enabled = True
                NCDD = 4
                NCDC = 4
                ComboBox8.Text = NumDecimalsDOptions(NCDD)
                ComboBox9.Text = NumDecimalsCOptions(NCDC)
            ' No datum here. LBL06 is relabelled, but TXT06's width, Enabled state and text are
            ' left alone, so after a datum template TXT06 still holds XDATUM, 70 pixels wide and
            ' disabled. TXT09 widens to 200 and TXT10 is hidden along with its label.
            Case "CARTORIO-PA"
                LBL06.Text = "Matricula"
                LBL07.Text = "Comarca"
                LBL09.Text = "Endereço"
                TXT09.Width = 200
                LBL10.Visible = False
                TXT10.Visible = False
                LBL15.Visible = False
                TXT15.Visible = False
                LBL16.Visible = False
                TXT16.Visible = False
                LBL17.Visible = False
                TXT17.Visible = False
                LBL18.Visible = False
                TXT18.Visible = False
                CMDSELECIONARLIMITES.Enabled = True
                TXT81.Enabled = True
                TXT82.Enabled = True
                TXT83.Enabled = True
                TXT84.Enabled = True
                ' Three decimals for both NCDD and NCDC, one fewer than most templates in this
                ' handler.
                NCDD = 3
                NCDC = 3
                ComboBox8.Text = NumDecimalsDOptions(NCDD)
                ComboBox9.Text = NumDecimalsCOptions(NCDC)
            ' Follows the SIMPLES-SP1 layout, except that CMDSELECIONARLIMITES and TXT81 to TXT84
            ' are enabled, LBL07 gets a different caption, and no default is written into TXT10.
            Case "LT-COELBA"
                LBL06.Text = "Datum"
                TXT06.Width = 70
                TXT06.Enabled = False
                IDATUM = 3
                XDATUM = XLDATUM(IDATUM)
                TXT06.Text = XDATUM
                LBL10.Visible = True
                TXT10.Visible = True
                TXT10.Enabled = True
                TXT10.Location = New Point(380, 102)
                LBL10.Location = New Point(380, 85)
                LBL09.Text = "Extensão"
                LBL09.Visible = True
                TXT09.Visible = True
                LBL09.Width = 60
                TXT09.Width = 60
                TXT09.Location = New Point(430, 102)
                LBL09.Location = New Point(430, 85)
                LBL02.Text = "Denominação"
                TXT02.Width = 400
                LBL07.Text = "Data Medição"
                LBL15.Visible = False
                TXT15.Visible = False
                LBL16.Visible = False
                TXT16.Visible = False
                LBL17.Visible = False
                TXT17.Visible = False
                LBL18.Visible = False
                TXT18.Visible = False
                CMDSELECIONARLIMITES.Enabled = True
                TXT81.Enabled = True
                TXT82.Enabled = True
                TXT83.Enabled = True
                TXT84.Enabled = True
                NCDD = 4
                NCDC = 4
                ComboBox8.Text = NumDecimalsDOptions(NCDD)
                ComboBox9.Text = NumDecimalsCOptions(NCDC)
            ' Sets visibility explicitly for the 02 to 10 pairs and positions for the 04 to 06
            ' pairs, so it depends less than most cases on what the previous template left. It
            ' does not touch NCDD or NCDC, so the decimal combos keep the previous template's
            ' values.
            Case "CARTORIO-RN"
                LBL02.Visible = True
                TXT02.Visible = True
                TXT02.Width = 280
                LBL03.Visible = True
                TXT03.Visible = True
                TXT03.Width = 280
                LBL04.Visible = True
                ' Row y = 102 is packed edge to edge: TXT06 runs from x = 10 to 290, TXT04 from
                ' 300 to 420 and TXT05 from 437 to 480. Their labels sit 14 pixels higher, at y =
                ' 88.
                LBL04.Location = New Point(300, 88)
                TXT04.Visible = True
                TXT04.Location = New Point(300, 102)
                TXT04.Width = 120
                LBL05.Visible = True
                LBL05.Text = "UF"
                LBL05.Location = New Point(437, 88)
                TXT05.Visible = True
                TXT05.Location = New Point(437, 102)
                TXT05.Width = 43
                LBL06.Visible = True
                ' Later templates that only resize TXT06, such as SIMPLES-SP1, leave it at x = 10,
                ' because they never set its location.
                LBL06.Location = New Point(10, 88)
                LBL06.Text = "Endereço"
                TXT06.Visible = True
                TXT06.Location = New Point(10, 102)
                TXT06.Width = 280
                LBL07.Visible = False
                TXT07.Visible = False
                LBL08.Visible = True
                TXT08.Visible = True
                LBL09.Visible = False
                TXT09.Visible = False
                LBL10.Visible = False
                TXT10.Visible = False
                ' LBL15 and TXT15 go on the top row at x = 298 (label at y = 8, box at y = 25).
                ' With a width of 183 the box ends at x = 481, level with the right edge of row y
                ' = 102.
                LBL15.Visible = True
                LBL15.Location = New Point(298, 8)
                LBL15.Text = "Localização"
                TXT15.Visible = True
                TXT15.Location = New Point(298, 25)
                TXT15.Width = 183
                LBL16.Visible = False
                TXT16.Visible = False
                LBL17.Visible = False
                TXT17.Visible = False
                LBL18.Visible = False
                TXT18.Visible = False
                CMDSELECIONARLIMITES.Enabled = True
                TXT81.Enabled = True
                TXT82.Enabled = True
                TXT83.Enabled = True
                TXT84.Enabled = True

            ' CARTORIO-PI and CARTORIO-SC run the same steps except for LBL07's caption. Both show
            ' the 02 to 09 pairs, narrow TXT09 to 89, hide TXT10, and put a relabelled LBL15/TXT15
            ' on the top row.
            Case "CARTORIO-PI"
                LBL02.Visible = True
                TXT02.Visible = True
                TXT02.Width = 280
                LBL03.Visible = True
                LBL03.Text = "Adquirinte"
                TXT03.Visible = True
                LBL04.Visible = True
                TXT04.Visible = True
                LBL05.Visible = True
                TXT05.Visible = True
                LBL06.Visible = True
                TXT06.Visible = True
                LBL07.Visible = True
                LBL07.Text = "Registro"
                TXT07.Visible = True
                LBL08.Visible = True
                LBL08.Text = "Endereço"
                TXT08.Visible = True
                LBL09.Visible = True
                LBL09.Text = "Bairro"
                TXT09.Visible = True
                TXT09.Width = 89
                LBL10.Visible = False
                TXT10.Visible = False
                LBL15.Visible = True
                LBL15.Text = "Proprietário"
                LBL15.Location = New Point(298, 8)
                TXT15.Visible = True
                TXT15.Width = 183
                TXT15.Location = New Point(298, 25)
                LBL16.Visible = False
                TXT16.Visible = False
                LBL17.Visible = False
                TXT17.Visible = False
                LBL18.Visible = False
                TXT18.Visible = False
                CMDSELECIONARLIMITES.Enabled = True
                TXT81.Enabled = True
                TXT82.Enabled = True
                TXT83.Enabled = True
                TXT84.Enabled = True
                ' NCDA is set only by CARTORIO-PI and CARTORIO-SC in this handler. Every other
                ' template leaves it and ComboBox11 unchanged.
                NCDA = 0
                ' Distances get two decimals and coordinates three, paired with NCDA = 0 above.
                NCDD = 2
                NCDC = 3
                ' ComboBox11 is filled from one past NCDA, while the other decimal combos use
                ' their field directly. With NCDA = 0 it shows NumDecimalsAOptions(1). Keep the
                ' +1 if NCDA is set elsewhere, or the combo and the field drift apart.
                ComboBox11.Text = NumDecimalsAOptions(NCDA + 1)
                ComboBox8.Text = NumDecimalsDOptions(NCDD)
                ComboBox9.Text = NumDecimalsCOptions(NCDC)
            ' Same as CARTORIO-PI, except that LBL07 reads Matricula instead of Registro.
            Case "CARTORIO-SC"
                LBL02.Visible = True
                TXT02.Visible = True
                TXT02.Width = 280
                LBL03.Visible = True
                LBL03.Text = "Adquirinte"
                TXT03.Visible = True
                LBL04.Visible = True
                TXT04.Visible = True
                LBL05.Visible = True
                TXT05.Visible = True
                LBL06.Visible = True
                TXT06.Visible = True
                LBL07.Visible = True
                LBL07.Text = "Matricula"
                TXT07.Visible = True
                LBL08.Visible = True
                LBL08.Text = "Endereço"
                TXT08.Visible = True
                LBL09.Visible = True
                LBL09.Text = "Bairro"
                TXT09.Visible = True
                TXT09.Width = 89
                LBL10.Visible = False
                TXT10.Visible = False
                LBL15.Visible = True
                LBL15.Text = "Proprietário"
                LBL15.Location = New Point(298, 8)
                TXT15.Visible = True
                TXT15.Width = 183
                TXT15.Location = New Point(298, 25)
                LBL16.Visible = False
                TXT16.Visible = False
                LBL17.Visible = False
                TXT17.Visible = False
                LBL18.Visible = False
                TXT18.Visible = False
                CMDSELECIONARLIMITES.Enabled = True
                TXT81.Enabled = True
                TXT82.Enabled = True
                TXT83.Enabled = True
                TXT84.Enabled = True
                NCDA = 0
                NCDD = 2
                NCDC = 3
                ComboBox11.Text = NumDecimalsAOptions(NCDA + 1)
                ComboBox8.Text = NumDecimalsDOptions(NCDD)
                ComboBox9.Text = NumDecimalsCOptions(NCDC)
            ' CARTORIO-RO and SIMPLES-RO run identical steps. TXT08 and TXT09 move up to the row
            ' at y = 72, side by side from x = 298 to 378 and from 392 to 472. TXT10 stays at x =
            ' 380 on row y = 102.
            Case "CARTORIO-RO"
                LBL06.Text = "Datum"
                TXT06.Width = 70
                TXT06.Enabled = False
                IDATUM = 3
                XDATUM = XLDATUM(IDATUM)
                TXT06.Text = XDATUM
                LBL08.Text = "LOTE"
                LBL08.Visible = True
                TXT08.Visible = True
                TXT08.Location = New Point(298, 72)
                LBL08.Width = 80
                TXT08.Width = 80
                LBL08.Location = New Point(298, 56)
                LBL09.Text = "GLEBA"
                LBL09.Visible = True
                TXT09.Visible = True
                LBL09.Width = 80
                TXT09.Width = 80
                TXT09.Location = New Point(392, 72)
                LBL09.Location = New Point(392, 56)
                ' LBL10 becomes MC here and in SIMPLES-RO, CARTORIO-BA1, CARTORIO-MG and
                ' SIMPLES-MG, each with the same keep-if-typed default of 45.
                LBL10.Text = "MC"
                If TXT10.Text = "" Then
                    TXT10.Text = "45"
                End If
                LBL10.Visible = True
                TXT10.Visible = True
                TXT10.Enabled = True
                TXT10.Location = New Point(380, 102)
                LBL10.Location = New Point(380, 85)
                ' LBL03 and LBL07 only get new captions; their visibility stays as the previous
                ' template set it.
                LBL03.Text = "Projeto"
                LBL07.Text = "Data Medição"
                LBL15.Visible = False
                TXT15.Visible = False
                LBL16.Visible = False
                TXT16.Visible = False
                LBL17.Visible = False
                TXT17.Visible = False
                LBL18.Visible = False
                TXT18.Visible = False
                CMDSELECIONARLIMITES.Enabled = True
                TXT81.Enabled = True
                TXT82.Enabled = True
                TXT83.Enabled = True
                TXT84.Enabled = True
                NCDD = 4
                NCDC = 4
                ComboBox8.Text = NumDecimalsDOptions(NCDD)
                ComboBox9.Text = NumDecimalsCOptions(NCDC)
            ' Step for step the same as CARTORIO-RO.
            Case "SIMPLES-RO"
                LBL06.Text = "Datum"
                TXT06.Width = 70
                TXT06.Enabled = False
                IDATUM = 3
                XDATUM = XLDATUM(IDATUM)
                TXT06.Text = XDATUM
                LBL08.Text = "LOTE"
                LBL08.Visible = True
                TXT08.Visible = True
                TXT08.Location = New Point(298, 72)
                LBL08.Width = 80
                TXT08.Width = 80
                LBL08.Location = New Point(298, 56)
                LBL09.Text = "GLEBA"
                LBL09.Visible = True
                TXT09.Visible = True
                LBL09.Width = 80
                TXT09.Width = 80
                TXT09.Location = New Point(392, 72)
                LBL09.Location = New Point(392, 56)
                LBL10.Text = "MC"
                If TXT10.Text = "" Then
                    TXT10.Text = "45"
                End If
                LBL10.Visible = True
                TXT10.Visible = True
                TXT10.Enabled = True
                TXT10.Location = New Point(380, 102)
                LBL10.Location = New Point(380, 85)
                LBL03.Text = "Projeto"
                LBL07.Text = "Data Medição"
                LBL15.Visible = False
                TXT15.Visible = False
                LBL16.Visible = False
                TXT16.Visible = False
                LBL17.Visible = False
                TXT17.Visible = False
                LBL18.Visible = False
                TXT18.Visible = False
                CMDSELECIONARLIMITES.Enabled = True
                TXT81.Enabled = True
                TXT82.Enabled = True
                TXT83.Enabled = True
                TXT84.Enabled = True
                NCDD = 4
                NCDC = 4
                ComboBox8.Text = NumDecimalsDOptions(NCDD)
                ComboBox9.Text = NumDecimalsCOptions(NCDC)
            ' No datum here. LBL06 is relabelled and TXT06 shown, but TXT06's width, position and
            ' Enabled state carry over from before. TXT02 widens to 470, and the 09, 10 and 15 to
            ' 18 pairs are hidden.
            Case "SIMPLES-AM1"
                LBL02.Text = "Imovel"
                TXT02.Width = 470
                LBL03.Text = "Interessado"
                TXT03.Width = 280
                LBL08.Text = "Localização"
                TXT08.Width = 183
                LBL06.Text = "Processo"
                LBL06.Visible = True
                TXT06.Visible = True
                LBL07.Text = "ART"
                LBL07.Visible = True
                TXT07.Visible = True
                LBL09.Visible = False
                TXT09.Visible = False
                LBL10.Visible = False
                TXT10.Visible = False
                LBL15.Visible = False
                TXT15.Visible = False
                LBL16.Visible = False
                TXT16.Visible = False
                LBL17.Visible = False
                TXT17.Visible = False
                LBL18.Visible = False
                TXT18.Visible = False
                CMDSELECIONARLIMITES.Enabled = True
                ' SIMPLES-AM1 and SIMPLES-AM2 write LBL82 and LBL83 in opposite order: SUL then
                ' LESTE here, LESTE then SUL there. No other case writes these captions, so
                ' afterwards they keep the order of whichever AM template was picked last.
                LBL82.Text = "SUL"
                LBL83.Text = "LESTE"
                TXT81.Enabled = True
                TXT82.Enabled = True
                TXT83.Enabled = True
                TXT84.Enabled = True
                NCDD = 4
                NCDC = 4
                ComboBox8.Text = NumDecimalsDOptions(NCDD)
                ComboBox9.Text = NumDecimalsCOptions(NCDC)
            ' Hides the 02, 05, 07 and 09 pairs and sets TXT06 to 182 pixels, next to TXT08 at
            ' 183. The limit group is enabled, as in SIMPLES-AM1.
            Case "SIMPLES-AM2"
                LBL02.Visible = False
                TXT02.Visible = False
                LBL03.Text = "Interessado"
                TXT03.Width = 280
                LBL04.Text = "Bairro"
                LBL05.Visible = False
                TXT05.Visible = False
                LBL06.Text = "Processo"
                LBL06.Visible = True
                TXT06.Visible = True
                TXT06.Width = 182
                LBL07.Visible = False
                TXT07.Visible = False
                LBL08.Text = "Localização"
                TXT08.Width = 183
                LBL09.Visible = False
                TXT09.Visible = False
                LBL10.Visible = False
                TXT10.Visible = False
                LBL15.Visible = False
                TXT15.Visible = False
                LBL16.Visible = False
                TXT16.Visible = False
                LBL17.Visible = False
                TXT17.Visible = False
                LBL18.Visible = False
                TXT18.Visible = False
                CMDSELECIONARLIMITES.Enabled = True
                LBL82.Text = "LESTE"
                LBL83.Text = "SUL"
                TXT81.Enabled = True
                TXT82.Enabled = True
                TXT83.Enabled = True
                TXT84.Enabled = True
                NCDD = 4
                NCDC = 4
                ComboBox8.Text = NumDecimalsDOptions(NCDD)
                ComboBox9.Text = NumDecimalsCOptions(NCDC)
            ' CARTORIO-BA1 and CARTORIO-MG share the datum, MC and hidden-09 layout. They differ
            ' in that MG also relabels LBL07 and disables the limit group together with LBL81 to
            ' LBL84, while BA1 enables the group. Both set two decimals.
            Case "CARTORIO-BA1"
                LBL02.Text = "Imovel"
                TXT02.Width = 400
                LBL03.Text = "Proprietário(a)"
                LBL06.Text = "Datum"
                TXT06.Width = 70
                TXT06.Enabled = False
                IDATUM = 3
                XDATUM = XLDATUM(IDATUM)
                TXT06.Text = XDATUM
                LBL09.Visible = False
                TXT09.Visible = False
                LBL10.Text = "MC"
                If TXT10.Text = "" Then
                    TXT10.Text = "45"
                End If
                LBL10.Visible = True
                TXT10.Visible = True
                TXT10.Enabled = True
                TXT10.Location = New Point(380, 102)
                LBL10.Location = New Point(380, 85)
                LBL15.Visible = False
                TXT15.Visible = False
                LBL16.Visible = False
                TXT16.Visible = False
                LBL17.Visible = False
                TXT17.Visible = False
                LBL18.Visible = False
                TXT18.Visible = False
                CMDSELECIONARLIMITES.Enabled = True
                TXT81.Enabled = True
                TXT82.Enabled = True
                TXT83.Enabled = True
                TXT84.Enabled = True
                ' CARTORIO-BA1 and CARTORIO-MG use two decimals for both NCDD and NCDC.
                NCDD = 2
                NCDC = 2
                ComboBox8.Text = NumDecimalsDOptions(NCDD)
                ComboBox9.Text = NumDecimalsCOptions(NCDC)
            ' Touches only LBL74 and the limit group; labels, widths, datum and decimals stay from
            ' the previous template. It is the only case that writes LBL74, and no case sets it
            ' back.
            Case "CARTORIO-BA2"
                LBL74.Text = "TRT:"
                CMDSELECIONARLIMITES.Enabled = False
                TXT81.Enabled = False
                TXT82.Enabled = False
                TXT83.Enabled = False
                TXT84.Enabled = False
                LBL81.Enabled = False
                LBL82.Enabled = False
                LBL83.Enabled = False
                LBL84.Enabled = False
            Case "CARTORIO-MG"
                LBL02.Text = "Imovel"
                TXT02.Width = 400
                LBL03.Text = "Proprietário(a)"
                LBL06.Text = "Datum"
                TXT06.Width = 70
                TXT06.Enabled = False
                IDATUM = 3
                XDATUM = XLDATUM(IDATUM)
                TXT06.Text = XDATUM
                LBL07.Text = "Comarca"
                LBL09.Visible = False
                TXT09.Visible = False
                LBL10.Text = "MC"
                If TXT10.Text = "" Then
                    TXT10.Text = "45"
                End If
                LBL10.Visible = True
                TXT10.Visible = True
                TXT10.Enabled = True
                TXT10.Location = New Point(380, 102)
                LBL10.Location = New Point(380, 85)
                LBL15.Visible = False
                TXT15.Visible = False
                LBL16.Visible = False
                TXT16.Visible = False
                LBL17.Visible = False
                TXT17.Visible = False
                LBL18.Visible = False
                TXT18.Visible = False
                ' Disables the limit group and its labels, as SIMPLES-SP1 and CARTORIO-BA2 do.
                CMDSELECIONARLIMITES.Enabled = False
                TXT81.Enabled = False
                TXT82.Enabled = False
                TXT83.Enabled = False
                TXT84.Enabled = False
                LBL81.Enabled = False
                LBL82.Enabled = False
                LBL83.Enabled = False
                LBL84.Enabled = False
                NCDD = 2
                NCDC = 2
                ComboBox8.Text = NumDecimalsDOptions(NCDD)
                ComboBox9.Text = NumDecimalsCOptions(NCDC)
            ' Hides the 06, 07 and 09 pairs along with 15 to 18, and sets four decimals for both
            ' counts while leaving the limit group enabled.
            Case "DNIT-BA"
                LBL02.Text = "Propriedade"
                TXT02.Width = 400
                LBL06.Visible = False
                TXT06.Visible = False
                LBL07.Visible = False
                TXT07.Visible = False
                LBL09.Visible = False
                TXT09.Visible = False
                LBL15.Visible = False
                TXT15.Visible = False
                LBL16.Visible = False
                TXT16.Visible = False
                LBL17.Visible = False
                TXT17.Visible = False
                LBL18.Visible = False
                TXT18.Visible = False
                CMDSELECIONARLIMITES.Enabled = True
                TXT81.Enabled = True
                TXT82.Enabled = True
                TXT83.Enabled = True
                TXT84.Enabled = True
                NCDD = 4
                NCDC = 4
                ComboBox8.Text = NumDecimalsDOptions(NCDD)
                ComboBox9.Text = NumDecimalsCOptions(NCDC)
            ' The only case that shows LBL16 to LBL18 and TXT16 to TXT18. It sets none of their
            ' positions or captions, so all four pairs appear where they were last placed. TXT15,
            ' for example, stays at x = 298 if an earlier template moved it there. Decimals are
            ' not set.
            Case "DNIT"
                LBL02.Text = "Rodovia"
                TXT02.Width = 103
                LBL06.Text = "Área Total(ha)"
                TXT06.Width = 120
                LBL09.Visible = False
                TXT09.Visible = False
                LBL15.Visible = True
                TXT15.Visible = True
                LBL16.Visible = True
                TXT16.Visible = True
                LBL17.Visible = True
                TXT17.Visible = True
                LBL18.Visible = True
                TXT18.Visible = True
                CMDSELECIONARLIMITES.Enabled = False
                TXT81.Enabled = False
                TXT82.Enabled = False
                TXT83.Enabled = False
                TXT84.Enabled = False
            ' Places the datum box at x = 380, the spot the other datum templates give TXT10, and
            ' moves TXT10 further right. The LBL08/TXT08 pair is hidden and the limit group
            ' disabled.
            Case "SIMPLES-MG"
                LBL02.Text = "Imovel"
                TXT02.Width = 400
                LBL07.Text = "Comarca"
                LBL07.Visible = True
                TXT07.Visible = True
                LBL09.Text = "Matricula"
                TXT09.Width = 75
                LBL09.Width = 75
                LBL09.Visible = True
                TXT09.Visible = True
                ' Row y = 102 then holds three boxes: TXT09 from x = 295 to 370, TXT06 from 380 to
                ' 450, and TXT10 from 455 to 480 once it is narrowed to 25.
                TXT09.Location = New Point(295, 102)
                LBL09.Location = New Point(295, 85)
                LBL08.Visible = False
                TXT08.Visible = False
                LBL06.Text = "Datum"
                TXT06.Enabled = False
                IDATUM = 3
                XDATUM = XLDATUM(IDATUM)
                TXT06.Text = XDATUM
                TXT06.Location = New Point(380, 102)
                LBL06.Location = New Point(380, 85)
                TXT06.Width = 70
                LBL10.Text = "MC"
                If TXT10.Text = "" Then
                    TXT10.Text = "45"
                End If
                TXT10.Width = 25
                LBL10.Visible = True
                TXT10.Visible = True
                TXT10.Enabled = True
                TXT10.Location = New Point(455, 102)
                LBL10.Location = New Point(455, 85)
                LBL15.Visible = False
                TXT15.Visible = False
                LBL16.Visible = False
                TXT16.Visible = False
                LBL17.Visible = False
                TXT17.Visible = False
                LBL18.Visible = False
                TXT18.Visible = False
                CMDSELECIONARLIMITES.Enabled = False
                TXT81.Enabled = False
                TXT82.Enabled = False
                TXT83.Enabled = False
                TXT84.Enabled = False
            ' SIMPLES-1 and SIMPLES-2 run identical steps. They relabel LBL10 and resize TXT10 but
            ' set the visibility of neither, so TXT10 shows only if the previous template left it
            ' visible. No decimals are set.
            Case "SIMPLES-1"
                LBL02.Text = "Imovel"
                TXT02.Width = 400
                LBL10.Text = "CCIR"
                TXT10.Width = 60
                LBL09.Text = "ITR"
                TXT09.Width = 60
                LBL09.Visible = True
                TXT09.Visible = True
                LBL15.Visible = False
                TXT15.Visible = False
                LBL16.Visible = False
                TXT16.Visible = False
                LBL17.Visible = False
                TXT17.Visible = False
                LBL18.Visible = False
                TXT18.Visible = False
                CMDSELECIONARLIMITES.Enabled = False
                TXT81.Enabled = False
                TXT82.Enabled = False
                TXT83.Enabled = False
                TXT84.Enabled = False
            ' Step for step the same as SIMPLES-1.
            Case "SIMPLES-2"
                LBL02.Text = "Imovel"
                TXT02.Width = 400
                LBL10.Text = "CCIR"
                TXT10.Width = 60
                LBL09.Text = "ITR"
                TXT09.Width = 60
                LBL09.Visible = True
                TXT09.Visible = True
                LBL15.Visible = False
                TXT15.Visible = False
                LBL16.Visible = False
                TXT16.Visible = False
                LBL17.Visible = False
                TXT17.Visible = False
                LBL18.Visible = False
                TXT18.Visible = False
                CMDSELECIONARLIMITES.Enabled = False
                TXT81.Enabled = False
                TXT82.Enabled = False
                TXT83.Enabled = False
                TXT84.Enabled = False
            ' SIMPLES-RS1 and SIMPLES-RS2 are identical. TXT06 is relabelled and widened to 120
            ' with its Enabled state untouched, the 09 and 15 to 18 pairs are hidden, and the
            ' limit group is enabled.
            Case "SIMPLES-RS1"
                LBL02.Text = "Localidade"
                TXT02.Width = 400
                LBL06.Text = "Comarca"
                TXT06.Width = 120
                LBL09.Visible = False
                TXT09.Visible = False
                LBL15.Visible = False
                TXT15.Visible = False
                LBL16.Visible = False
                TXT16.Visible = False
                LBL17.Visible = False
                TXT17.Visible = False
                LBL18.Visible = False
                TXT18.Visible = False
                CMDSELECIONARLIMITES.Enabled = True
                TXT81.Enabled = True
                TXT82.Enabled = True
                TXT83.Enabled = True
                TXT84.Enabled = True
            Case "SIMPLES-RS2"
                LBL02.Text = "Localidade"
                TXT02.Width = 400
                LBL06.Text = "Comarca"
                TXT06.Width = 120
                LBL09.Visible = False
                TXT09.Visible = False
                LBL15.Visible = False
                TXT15.Visible = False
                LBL16.Visible = False
                TXT16.Visible = False
                LBL17.Visible = False
                TXT17.Visible = False
                LBL18.Visible = False
                TXT18.Visible = False
                CMDSELECIONARLIMITES.Enabled = True
                TXT81.Enabled = True
                TXT82.Enabled = True
                TXT83.Enabled = True
                TXT84.Enabled = True
            ' Only enables the limit group; every caption, size and decimal count stays as the
            ' previous template left it.
            Case "SIMPLES-PB"

                CMDSELECIONARLIMITES.Enabled = True
                TXT81.Enabled = True
                TXT82.Enabled = True
                TXT83.Enabled = True
                TXT84.Enabled = True
            ' Only disables the limit group and leaves everything else as it was.
            Case "ANEEL-DUP"

                CMDSELECIONARLIMITES.Enabled = False
                TXT81.Enabled = False
                TXT82.Enabled = False
                TXT83.Enabled = False
                TXT84.Enabled = False
            ' Default layout for any key not listed above, including an empty key or one cut short
            ' by the 12-character limit. It matches SIMPLES-RS1, except that LBL02 reads
            ' differently, TXT02 is 280 wide, LBL15/TXT15 are shown on the top row at x = 298, and
            ' the limit group is disabled. Decimals are not set.
            Case Else
                LBL02.Text = "Imovel"
                TXT02.Width = 280
                LBL06.Text = "Comarca"
                TXT06.Width = 120
                LBL09.Visible = False
                TXT09.Visible = False
                LBL15.Visible = True
                LBL15.Text = "COMPL"
                LBL15.Location = New Point(298, 8)
                TXT15.Visible = True
                TXT15.Width = 183
                TXT15.Location = New Point(298, 25)
                LBL16.Visible = False
                TXT16.Visible = False
                LBL17.Visible = False
                TXT17.Visible = False
                LBL18.Visible = False
                TXT18.Visible = False
                CMDSELECIONARLIMITES.Enabled = False
                TXT81.Enabled = False
                TXT82.Enabled = False
                TXT83.Enabled = False
                TXT84.Enabled = False
        End Select


    End Sub

End Class
