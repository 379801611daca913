''' <summary>
''' Shows compatibility and licensing terms for the program named by the shared NOMEPROG value from
''' Module1. On load, the first label gets a compatibility block chosen by exact match on NOMEPROG,
''' and the second gets fixed licensing text. Both labels get new fonts built from the form's own
''' font family. NOMEPROG must be set before the form loads, because the text is chosen only once.
''' </summary>
Public Class Form5

    Private Sub BTN5_Click(sender As Object, e As EventArgs) Handles BTN5.Click
        ' Closing runs this form's closing events first, and Application.Exit then closes every
        ' open form and stops the message loop, so the whole program ends here.
        Me.Close()
        Application.Exit()
    End Sub

    ''' <summary>
    ''' NOMEPROG is read only in this handler, so changing it later does not refresh the labels.
    ''' </summary>
    Private Sub Form5_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Font.FontFamily here is the form's own font, so the label keeps the form's typeface and
        ' only its size (15 points) and style change.
        LBLCONFIGURA1.Font = New Font(Font.FontFamily, 15, FontStyle.Regular)
        ' Clearing first means a NOMEPROG that matches none of the tests below, including Nothing,
        ' leaves the label blank.
        LBLCONFIGURA1.Text = ""
        ' These are separate Ifs rather than ElseIf, but each compares against a different
        ' literal, so at most one block sets the text; for example "TOPOCAD2000V15" passes only
        ' the V15 test.
        If (NOMEPROG = "TOPOCAD2000V20") Then
            LBLCONFIGURA1.Text = NOMEPROG & " Compatível com:" & vbCrLf &
                "AutoCAD e AutoCAD C3D: 2007, 2010 ao 2026 / *AutoCAD LT: Não compatível" & vbCrLf &
                "BricsCAD: 2020 ao 2025 (Pro) / *Lite: Não compatível" & vbCrLf &
                "GstarCAD: 2020 ao 2025 (Professional, Standard e LT)" & vbCrLf &
                "ZWCAD: 2020 ao 2025 (Professional) / *Standard: Não compatível"
        End If
        ' Like the V20 block, this text starts with the program name itself, while the blocks from
        ' V18 down start directly with the compatibility heading.
        If (NOMEPROG = "TOPOCAD2000V19") Then
            LBLCONFIGURA1.Text = NOMEPROG & " Compatível com:" & vbCrLf &
                "AutoCAD e AutoCAD C3D: 2007, 2010 ao 2025 / *AutoCAD LT: Não compatível" & vbCrLf &
                "BricsCAD: 2020 ao 2025 (Pro) / *Lite: Não compatível" & vbCrLf &
                "GstarCAD: 2020 ao 2025 (Professional, Standard e LT)" & vbCrLf &
                "ZWCAD: 2020 ao 2025 (Professional) / *Standard: Não compatível"
        End If
        ' Each remaining block repeats the same five-line layout joined by vbCrLf and differs only
        ' in the ranges listed; a value with no block of its own shows an empty label.
        If (NOMEPROG = "TOPOCAD2000V18") Then
            LBLCONFIGURA1.Text = "Compatível com:" & vbCrLf &
                "AutoCAD e AutoCAD C3D: 2010 ao 2024 / *AutoCAD LT: Não compatível" & vbCrLf &
                "BricsCAD: 2020 ao 2024 (Pro) / *Lite: Não compatível" & vbCrLf &
                "GstarCAD: 2020 ao 2024 (Professional, Standard e LT)" & vbCrLf &
                "ZWCAD: 2020 ao 2024 (Professional) / *Standard: Não compatível"
        End If
        If (NOMEPROG = "TOPOCAD2000V17") Then
            LBLCONFIGURA1.Text = "Compatível com:" & vbCrLf &
                "AutoCAD e AutoCAD C3D: 2010 ao 2023 / *AutoCAD LT: Não compatível" & vbCrLf &
                "BricsCAD: 2020 ao 2023 (Pro) / *Lite: Não compatível" & vbCrLf &
                "GstarCAD: 2020 ao 2023 (Professional, Standard e LT)" & vbCrLf &
                "ZWCAD: 2020 ao 2023 (Professional) / *Standard: Não compatível"
        End If
        If (NOMEPROG = "TOPOCAD2000V16") Then
            LBLCONFIGURA1.Text = "Compatível com:" & vbCrLf &
                "AutoCAD e AutoCAD C3D: 2010 ao 2022 / *AutoCAD LT: Não compatível" & vbCrLf &
                "BricsCAD: 2020 ao 2022 (Pro) / *Lite: Não compatível" & vbCrLf &
                "GstarCAD: 2020 ao 2022 (Professional, Standard e LT)" & vbCrLf &
                "ZWCAD: 2020 ao 2022 (Professional) / *Standard: Não compatível"
        End If
        If (NOMEPROG = "TOPOCAD2000V15") Then
            LBLCONFIGURA1.Text = "Compatível com:" & vbCrLf &
                "AutoCAD e AutoCAD C3D: 2010 ao 2021 / *AutoCAD LT: Não compatível" & vbCrLf &
                "BricsCAD: 2017 ao 2021 (Pro) / *Lite: Não compatível" & vbCrLf &
                "GstarCAD: 2017 ao 2021 (Professional, Standard e LT)" & vbCrLf &
                "ZWCAD: 2017 ao 2021 (Professional) / *Standard: Não compatível"
        End If
        If (NOMEPROG = "TOPOCAD2000V14") Then
            LBLCONFIGURA1.Text = "Compatível com:" & vbCrLf &
                "AutoCAD e AutoCAD C3D: 2007 ao 2020 / *AutoCAD LT: Não compatível" & vbCrLf &
                "BricsCAD: 2017 ao 2020 (Pro) / *Lite: Não compatível" & vbCrLf &
                "GstarCAD: 2017 ao 2020 (Professional, Standard e LT)" & vbCrLf &
                "ZWCAD: 2017 ao 2020 (Professional) / *Standard: Não compatível"
        End If
        If (NOMEPROG = "TOPOCAD2000V13") Then
            LBLCONFIGURA1.Text = "Compatível com:" & vbCrLf &
                "AutoCAD e AutoCAD C3D: 2007 ao 2019 / *AutoCAD LT: Não compatível" & vbCrLf &
                "BricsCAD: 2017 ao 2019 (Pro) / *Lite: Não compatível" & vbCrLf &
                "GstarCAD: 2017 ao 2019 (Professional, Standard e LT)" & vbCrLf &
                "ZWCAD: 2017 ao 2019 (Professional) / *Standard: Não compatível"
        End If
        If (NOMEPROG = "TOPOCAD2000V12") Then
            LBLCONFIGURA1.Text = "Compatível com:" & vbCrLf &
                "AutoCAD e AutoCAD C3D: 2007 ao 2018 / *AutoCAD LT: Não compatível" & vbCrLf &
                "BricsCAD: 2015 ao 2018 (Pro) / *Lite: Não compatível" & vbCrLf &
                "GstarCAD: 2015 ao 2018 (Professional, Standard e LT)" & vbCrLf &
                "ZWCAD: 2015 ao 2018 (Professional) / *Standard: Não compatível"
        End If
        If (NOMEPROG = "TOPOCAD2000V11") Then
            LBLCONFIGURA1.Text = "Compatível com:" & vbCrLf &
                "AutoCAD e AutoCAD C3D: 2007 ao 2017 / *AutoCAD LT: Não compatível" & vbCrLf &
                "BricsCAD: 2015 ao 2017 (Pro) / *Lite: Não compatível" & vbCrLf &
                "GstarCAD: 2015 ao 2017 (Professional, Standard e LT)" & vbCrLf &
                "ZWCAD: 2015 ao 2017 (Professional) / *Standard: Não compatível"
        End If
        If (NOMEPROG = "TOPOCAD2000V10") Then
            LBLCONFIGURA1.Text = "Compatível com:" & vbCrLf &
                "AutoCAD e AutoCAD C3D: 2007 ao 2016 / *AutoCAD LT: Não compatível" & vbCrLf &
                "BricsCAD: 2015 ao 2016 (Pro) / *Lite: Não compatível" & vbCrLf &
                "GstarCAD: 2015 ao 2016 (Professional, Standard e LT)" & vbCrLf &
                "ZWCAD: 2015 ao 2016 (Professional) / *Standard: Não compatível"
        End If
        ' The second label uses the same font family at 12 points, and its text is the same
        ' whatever NOMEPROG holds.
        LBLCONFIGURA2.Font = New Font(Font.FontFamily, 12, FontStyle.Regular)
        ' States the per-person licence (up to three machines, not at the same time), the
        ' single-machine company licence, and the support, update and lifetime terms, with
        ' paragraphs separated by doubled vbCrLf.
        LBLCONFIGURA2.Text = "Para registro em nome de pessoa física (CPF) o programa pode ser instalado e utilizado" & vbCr &
            "em até 3 (três) micros para uso próprio e suporte técnico, não simultaneo." & vbCrLf & vbCrLf &
            "Para registro em nome de pessoa jurídica (CNPJ) o programa pode ser instalado somente em um micro para uso por qualquer pessoa da empresa e o suporte também. No caso de ser instalado em mais de um micro é necessário adquirir mais de uma licença." & vbCrLf & vbCrLf &
            "Suporte ilimitado por email, acesso remoto pelo TeamViewer por um ano, garantia geral por um ano." & vbCr &
            "Atualizações grátis enquanto versão atual" & vbCr &
            "Licença vitalícia para versão adquirida."
    End Sub
End Class
