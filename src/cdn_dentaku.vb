''' <summary>
''' Adds a pressed digit to a number on mainForm: calc_num sends it to InputControl.money_field when
''' input_or_yosan is 0 and to YosanControl.tb_yosan otherwise. The new value is the old value times
''' ten plus the digit, so "12" followed by 3 becomes "123", while a field that reads 0 is replaced
''' by the digit instead of becoming "03". Once the value reaches 999999999, further digits are
''' ignored. For the money field, when useOptionDentaku is set and isMultiPlus is "multi" or "plus",
''' the field is reset to "0" first so the digit starts a new number, and the flag is cleared so the
''' following digits append; with any other isMultiPlus value the key does nothing and the flag
''' stays set. The field text must parse as a decimal, or Parse throws.
''' </summary>
Public Class cdn_dentaku

    Public Sub calc_num(ByVal input_or_yosan As Integer, ByVal target_num As Integer)
        If input_or_yosan = 0 Then
            dentaku(target_num)
        Else
            dentaku2(target_num)
        End If
    End Sub

    Private Sub dentaku(ByVal numbers As Long)
        If mainForm.InputControl.useOptionDentaku = True Then
            If mainForm.InputControl.isMultiPlus = "multi" Then
                mainForm.InputControl.money_field.Text = "0"
                If Decimal.Parse(mainForm.InputControl.money_field.Text) < 999999999 Then
                    If Convert.ToDecimal(mainForm.InputControl.money_field.Text) = 0 Then
                        mainForm.InputControl.money_field.Text = numbers.ToString()
                    Else
                        mainForm.InputControl.money_field.Text = (Convert.ToDecimal(mainForm.InputControl.money_field.Text) * 10 + numbers).ToString()
                    End If
                End If
                mainForm.InputControl.useOptionDentaku = False
            ElseIf mainForm.InputControl.isMultiPlus = "plus" Then
                mainForm.InputControl.money_field.Text = "0"
                If Decimal.Parse(mainForm.InputControl.money_field.Text) < 999999999 Then
                    If Convert.ToDecimal(mainForm.InputControl.money_field.Text) = 0 Then
                        mainForm.InputControl.money_field.Text = numbers.ToString()
                    Else
                        mainForm.InputControl.money_field.Text = (Convert.ToDecimal(mainForm.InputControl.money_field.Text) * 10 + numbers).ToString()
                    End If
                End If
                mainForm.InputControl.useOptionDentaku = False
            End If
        Else
            If Decimal.Parse(mainForm.InputControl.money_field.Text) < 999999999 Then
                If Convert.ToDecimal(mainForm.InputControl.money_field.Text) = 0 Then
                    mainForm.InputControl.money_field.Text = numbers.ToString()
                Else
                    mainForm.InputControl.money_field.Text = (Convert.ToDecimal(mainForm.InputControl.money_field.Text) * 10 + numbers).ToString()

                End If
            End If
        End If
    End Sub

    Private Sub dentaku2(ByVal numbers As Long)
        If Decimal.Parse(mainForm.YosanControl.tb_yosan.Text) < 999999999 Then
            If Convert.ToDecimal(mainForm.YosanControl.tb_yosan.Text) = 0 Then
                mainForm.YosanControl.tb_yosan.Text = numbers.ToString()
            Else
                mainForm.YosanControl.tb_yosan.Text = (Convert.ToDecimal(mainForm.YosanControl.tb_yosan.Text) * 10 + numbers).ToString()
            End If
        End If
    End Sub

End Class
