''' <summary>
''' Converts weights between kilograms and a pounds.ounces notation held in a Decimal. The whole
''' part is pounds, and the digits after the separator are read as a count of ounces. Text is split
''' on the current culture's currency decimal separator. The functions share no state, and the
''' difference function converts both weights to kilograms before subtracting.
''' </summary>
Module ModuleConversionPesos
    Friend Function LBOnzaEnKilogramos(ByVal valorLbOnza_ As Decimal) As String
        Dim valor_ As String()
        ' Splits 2.15 into 2 and 15, so 2.15 means 2 lb 15 oz, not a fraction of a pound.
        valor_ = valorLbOnza_.ToString().Split(System.Globalization.CultureInfo.CurrentCulture.NumberFormat.CurrencyDecimalSeparator)

        If valor_.Length > 1 Then
            ' Debe contener una litda de sólo dos valores ya que el decimal solo puede tener un punto o coma
            LBOnzaEnKilogramos = (Val(valor_(0)) * 0.453592) + (Val(valor_(1)) * 0.0283495)
        Else
            LBOnzaEnKilogramos = Val(valor_(0)) * 0.453592
        End If
    End Function
    Friend Function ObtenerCantidadDeDecimales(valor_ As Decimal) As Short
        If valor_.ToString().IndexOf(System.Globalization.CultureInfo.CurrentCulture.NumberFormat.CurrencyDecimalSeparator) > -1 Then
            ' Counts the digits after the separator, so 3.125 gives 3.
            Return valor_.ToString().Split(System.Globalization.CultureInfo.CurrentCulture.NumberFormat.CurrencyDecimalSeparator)(1).Length
        End If
        ' A value with no separator has no decimals.
        Return 0
    End Function
    Friend Function FormatoALBOnza(valorDecimal_ As Decimal) As String
        Try
            ' Int floors, so 2.15 gives a whole part of 2 and a fraction of 0.15.
            Dim parteEntera As Decimal = Int(valorDecimal_)
            Dim parteDecimal As Decimal = valorDecimal_ - parteEntera

            ' The leading zero and point of a fraction such as 0.15 are stripped so its digits become
            ' the ounce part, giving "2.15".
            If parteDecimal.ToString().IndexOf("0") = 0 Then
                Try
                    If parteDecimal > 0 Then
                        parteDecimal = parteDecimal.ToString().TrimStart("0"c).Replace(".", "")
                    Else
                        parteDecimal = "0"
                    End If

                Catch ex As Exception
                    MsgBox(Err.Description)
                End Try


            End If
            ' ***************************************************************'
            ' *** PARTE FINAL DEL PROCEDIMIENTO, FORMATEO DEL RESULTADO FINAL'
            ' ****************************************************************'
            Dim cadena1 As String = parteEntera
            Dim cadena2 As String = parteDecimal

            If cadena2.Trim = "" Then
                FormatoALBOnza = String.Format("{0}", cadena1)
            Else
                FormatoALBOnza = String.Format("{0}.{1}", cadena1, cadena2)
            End If

        Catch ex As Exception
            MsgBox(Err.Description)
            ' On any error the message is shown and the function returns 0 instead of a formatted
            ' value.
            GoTo continua
        End Try
        Return FormatoALBOnza
continua:
        FormatoALBOnza = "0"
    End Function
    Friend Function ConvertirKilogramosALBOnza(valorDecimal_ As Decimal, ByRef decimales_ As Short) As String
        ' auxiliares y defincion de variables
        Dim parteEntera As Decimal = Math.Floor(valorDecimal_ / 0.453592)
        Dim parteDecimal As Decimal = (valorDecimal_ / 0.453592) - parteEntera

        ' ***************************************************************'
        ' *** PARTE FINAL DEL PROCEDIMIENTO, FORMATEO DEL RESULTADO FINAL'
        ' ****************************************************************'
        Dim cadena1 As String = CStr(parteEntera)
        ' The pound fraction times 16 is rounded to whole ounces, so 0.20462 * 16 ≈ 3.27 gives 3
        ' and 1 kg yields 2.3.
        Dim cadena2 As String = CStr(CInt(parteDecimal * 16))

        ' Reports the ounce digit count back to the caller, for example 1 for 3 and 2 for 12.
        decimales_ = cadena2.Length

        Return String.Format("{0}.{1}", cadena1, cadena2)

    End Function
    Friend Function obtenerDiferenciaEnLibraOnza(PesoA As Decimal, PesoB As Decimal) As Decimal
        ' Both weights are parsed back from kilogram text, so the difference is in kilograms.
        Return Math.Abs(CDbl(LBOnzaEnKilogramos(PesoA)) - CDbl(LBOnzaEnKilogramos(PesoB)))
    End Function
End Module
