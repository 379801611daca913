''' <summary>
''' Holds the program's shared public state as module-level strings: paired X- and V-prefixed values
''' for series, version, client, contact, serial and key data, plus file names, a URL and JSON text.
''' It also provides two helpers for Brazilian document numbers. SomenteNumeros strips a string down
''' to its digits, and mascaraCNPJ_CPF uses that digit count to pick the mask it applies.
''' </summary>
Module Module1
    Public RETCOD As Integer
    ''' <summary>
    ''' In VB.NET a shared As clause types every name in the list, so all three are String; the same
    ''' holds for the other multi-name declarations here.
    ''' </summary>
    Public XIVE, XIDE, XIDEV As String 'IDE
    Public XVXX, XNSERIE, XNSERIE0 As String 'SERIE
    Public XTIPO As String 'SERIE
    Public XVERSAO As String 'ATUALIZACAO
    Public XEMAIL As String 'CLIENTE
    Public XCGC As String 'CLIENTE
    Public XCLIENTE As String 'CLIENTE
    Public XUF As String 'CLIENTE
    Public XUNAME As String 'CLIENTE
    Public XCNAME As String 'CONTATO
    Public XSERIAL As String
    Public XCHAVE As String
    Public VVXX, VNSERIE, VNSERIE0 As String 'SERIE
    Public VTIPO As String 'SERIE
    Public VVERSAO As String 'ATUALIZACAO
    Public VEMAIL As String 'CLIENTE
    Public VCGC As String 'CLIENTE
    Public VCLIENTE As String 'CLIENTE
    Public VUF As String 'CLIENTE
    Public VUNAME As String 'CLIENTE
    Public VCNAME As String 'CONTATO
    Public VSERIAL As String
    Public VCHAVE As String
    ''''''''''''''''''''''''
    Public LINHA As String
    Public JSURL, JSON As String
    ''''''''''''''''''''''''
    Public ARQINS As String
    Public ARQXXX As String
    Public ARQLOG As String
    Public ARQTXT As String
    Public ARQDAT As String
    Public ARQDTH As String
    Public ARQFTP As String
    Public ARQIPG As String
    Public ARQ000 As String
    Public XNTIPO As String
    Public VNTIPO As String
    ''''''''''''''''''''''''
    Public SKEY As String
    ''' <summary>
    ''' Builds the result one character at a time, so for example "12.345-6" yields "123456".
    ''' </summary>
    Function SomenteNumeros(Numero As String) As String
        ' Retorna somente os caracteres numéricos
        ' **********************************************
        If Numero = "" Then
            SomenteNumeros = ""
        Else
            Dim n0, i As Integer
            Dim CNPJ As String
            ' -------------------------
            n0 = Len(Numero)
            ' -------------------------------------------------
            CNPJ = ""
            For i = 1 To n0
                ' -----------------------------------------
                If Asc(Mid(Numero, i, 1)) >= 48 And Asc(Mid(Numero, i, 1)) <= 57 Then  'números
                    CNPJ = CNPJ & Mid(Numero, i, 1)
                End If
            Next i
            SomenteNumeros = CNPJ
        End If
    End Function
    Function mascaraCNPJ_CPF(doc As String) As String
        Dim mtpMascara As System.ComponentModel.MaskedTextProvider 'cria a maskara
        ' ********************************************************************
        mtpMascara = New System.ComponentModel.MaskedTextProvider("00000000000")
        ' The mask is chosen from the digit count alone, so "123.456.789-09" has 11 digits and
        ' gets the CPF mask.
        If SomenteNumeros(doc).Length = 09 Then
            'aplica máscara 000.000.000
            mtpMascara = New System.ComponentModel.MaskedTextProvider("000\.000\.000")
        End If
        If SomenteNumeros(doc).Length = 11 Then
            ' aplica máscara 000.000.000-00
            mtpMascara = New System.ComponentModel.MaskedTextProvider("000\.000\.000-00")
        End If
        ' For example, 14 digits such as "12345678000195" give "12.345.678/0001-95".
        If SomenteNumeros(doc).Length = 14 Then
            ' aplica máscara 00.000.000/0000-00
            mtpMascara = New System.ComponentModel.MaskedTextProvider("00\.000\.000/0000-00")
        End If
        ' adicona o documento
        mtpMascara.Set(doc)
        ' retorna com a máscara
        Return mtpMascara.ToString
    End Function
End Module
