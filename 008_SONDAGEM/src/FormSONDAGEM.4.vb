' Validates the survey form's header fields, fills the material list box, maps material codes
' through the LMN/LMC tables, and keeps a reference file of four-line records (reference, client,
' address, district/city/state) in step with the form. SUBLERREF fills those fields for the typed
' reference and SUBGRAVAREF writes them back. Both use file number 3 on XARQREF, so neither can
' run while the other holds it open.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Friend Class FormSONDAGEM
	Inherits System.Windows.Forms.Form
	'----------------------------------------------------------------------------
	' CAMPOS NA TELA
	' TXTCLIE Nome do Cliente
	' TXTREFE Referência do Relatório
	' TXTENDR Endereço
	' TXTBCES Bairro, Cidade, Estado
	' TXTNFUR Numero do Furo
	' TXTDIMA Data de Inicio
	' TXTCOT1 Cota do Furo
	' TXTENGE Revestimento
	' TXTDENU Numero do Desenho
	' TXTDEST Nome do Desenhista
	' TXTNAIN Nivel Inicial
	' TXTNAFI Nivel Final
	' TXTNAINDH Data e Hora do Nivel Inicial
	' TXTNAFIDH Data e Hora do Nivel Final
	'----------------------------------------------------------------------------

    Public Sub VERIFICADADOS()

		' Starts false so that any early exit below leaves the form marked invalid. Only a fully
		' filled form reaches the final assignment. Text made only of spaces counts as filled.
		XFLAGVERIFICA = False

        ' Checks run in a fixed order and only the first empty field is reported and focused.
        If TXTCLIE.Text = "" Then
			TXTCLIE.Focus()
			MsgBox("*** Informe o Nome do Cliente. ***")
			Exit Sub
		End If

        If TXTREFE.Text = "" Then
			TXTREFE.Focus()
			MsgBox("*** Informe o Numero do Relatorio. ***")
			Exit Sub
		End If

        If TXTENDR.Text = "" Then
			TXTENDR.Focus()
			MsgBox("*** Informe o Endereço. ***")
			Exit Sub
		End If

        If TXTBCES.Text = "" Then
			TXTBCES.Focus()

            MsgBox("*** Informe o Bairro / Cidade / Estado. ***")

            Exit Sub
		End If

        If TXTNFUR.Text = "" Then
			TXTNFUR.Focus()
            MsgBox("*** Informe o Numero do furo. ***")
			Exit Sub
		End If

        If TXTDIMA.Text = "" Then
			TXTDIMA.Focus()
            MsgBox("*** Informe a Data de Inicio. ***")
			Exit Sub
		End If

        If TXTCOT1.Text = "" Then
			TXTCOT1.Focus()
            MsgBox("*** Informe a Cota do Furo. ***")
			Exit Sub
		End If

        If TXTENGE.Text = "" Then
			TXTENGE.Focus()
            MsgBox("*** Informe o revestimento. ***")
			Exit Sub
		End If

        If TXTDENU.Text = "" Then
			TXTDENU.Focus()
            MsgBox("*** Informe o Numero do Desenho. ***")
			Exit Sub
		End If

        If TXTDEST.Text = "" Then
			TXTDEST.Focus()
            MsgBox("*** Informe o Nome do Desenhista. ***")
			Exit Sub
		End If

        If TXTNAIN.Text = "" Then
			TXTNAIN.Focus()
            MsgBox("*** Informe o Nivel Inicial. ***")
			Exit Sub
		End If

        If TXTNAINDH.Text = "" Then
			TXTNAINDH.Focus()
            MsgBox("*** Informe a Data e Hora do Nivel Inicial. ***")
			Exit Sub
		End If

        If TXTNAFI.Text = "" Then
			TXTNAFI.Focus()
            MsgBox("*** Informe o Nivel Final. ***")
			Exit Sub
		End If

        If TXTNAFIDH.Text = "" Then
			TXTNAFIDH.Focus()
            MsgBox("*** Informe a Data e Hora do Nivel Final. ***")
			Exit Sub
		End If

		XFLAGVERIFICA = True
    End Sub

    Public Sub SUBLBMATERIAL()

        ' Slots 1 to 7 are used and slot 0 is ignored.
        Dim X(7) As String

        LBMATERIAL.Items.Clear()
        For I = 1 To NM
            X(1) = MATERIAL(I, 1)
            X(2) = MATERIAL(I, 2)
            ' Each of columns 13 to 16 is cut to 8 characters and right-aligned, so "1.5" becomes
            ' "     1.5" and the list rows line up.
            X(3) = VB.Mid(MATERIAL(I, 13), 1, 8).PadLeft(8, " ")
            X(4) = VB.Mid(MATERIAL(I, 14), 1, 8).PadLeft(8, " ")
            X(5) = VB.Mid(MATERIAL(I, 15), 1, 8).PadLeft(8, " ")
            X(6) = VB.Mid(MATERIAL(I, 16), 1, 8).PadLeft(8, " ")
            X(7) = VB.Mid(MATERIAL(I, 7), 1, 20).PadLeft(20, " ")
            LBMATERIAL.Items.Add(X(1) + " " + X(2) + "  " + X(3) + " " + X(4) + " " + X(5) + " " + X(6) + "  " + X(7))
        Next I

    End Sub

    ''' <summary>
    ''' Scans all eleven entries (0 to 10) without stopping early, so a code listed twice returns
    ''' the LMC value of the last match. An unmatched code returns "NENHUM".
    ''' </summary>
    Public Function SUBMATERIAL(ByRef MATN As Object) As Object
        Dim K As Short
        SUBMATERIAL = "NENHUM"
        For K = 0 To 10
            If MATN = LMN(K) Then
                SUBMATERIAL = LMC(K)
            End If
        Next K
    End Function

    ''' <summary>
    ''' Returns the index of the last match. A code with no match and a code found at index 0 both
    ''' return 0.
    ''' </summary>
    Public Function SUBIMATERIAL(ByRef MATN As Object) As Object
        Dim K As Short
        SUBIMATERIAL = 0
        For K = 0 To 10
            If MATN = LMN(K) Then
                SUBIMATERIAL = K
            End If
        Next K
    End Function

    Public Sub SUBGRAVAREF()
		Dim XI, XJ As Short
		Dim XACHEI, XALTEREF As Boolean
		Dim XREF(9999, 4) As String
		' XACHEI stays true while the reference has not been found. It turns false on a match.
		XACHEI = True
		XALTEREF = False
		' The file is read as repeated groups of four lines. Records are stored from index 1, with
		' room for 9999 of them.
		FileOpen(3, XARQREF, OpenMode.Input)
		XI = 0
		Do While Not EOF(3)
			XI = XI + 1
			XREF(XI, 1) = LineInput(3)
			XREF(XI, 2) = LineInput(3)
			XREF(XI, 3) = LineInput(3)
			XREF(XI, 4) = LineInput(3)
			' Every record with the same reference is updated, not just the first one.
			If XREF(XI, 1) = TXTREFE.Text Then
				XACHEI = False
				' ACHEI A REFERENCA
				If XREF(XI, 2) <> TXTCLIE.Text Or XREF(XI, 3) <> TXTENDR.Text Or XREF(XI, 4) <> TXTBCES.Text Then
					XREF(XI, 2) = TXTCLIE.Text
					XREF(XI, 3) = TXTENDR.Text
					XREF(XI, 4) = TXTBCES.Text
					XALTEREF = True
					' HOUVE ALTERACAO
				End If
			End If
		Loop 
		FileClose(3)
		' SE A REFERENCIA NAO EXISTE 
		If XACHEI Then
			XI = XI + 1
			XREF(XI, 1) = TXTREFE.Text
			XREF(XI, 2) = TXTCLIE.Text
			XREF(XI, 3) = TXTENDR.Text
			XREF(XI, 4) = TXTBCES.Text
		End If
		' The whole file is rewritten only when a record was added or changed, so an unchanged
		' reference leaves the file untouched.
		If XACHEI Or XALTEREF Then
            FileOpen(3, XARQREF, OpenMode.Output)
			' grava o arquivo de referencia
			For XJ = 1 To XI
				PrintLine(3, XREF(XJ, 1))
				PrintLine(3, XREF(XJ, 2))
				PrintLine(3, XREF(XJ, 3))
				PrintLine(3, XREF(XJ, 4))
			Next XJ
			FileClose(3)
		End If
	End Sub
	Public Sub SUBLERREF()
		' le o arquivo de referencia
		Dim RR1, RR2, RR3, RR4 As String

		FileOpen(3, XARQREF, OpenMode.Input)
		Do While Not EOF(3)
			RR1 = LineInput(3)
			RR2 = LineInput(3)
			RR3 = LineInput(3)
			RR4 = LineInput(3)

			' If several records match, the last one wins. With no match, the three fields keep
			' their current text.
			If RR1 = TXTREFE.Text Then
				TXTCLIE.Text = RR2
				TXTENDR.Text = RR3
				TXTBCES.Text = RR4
			End If
		Loop 
		FileClose(3)
	End Sub
End Class
