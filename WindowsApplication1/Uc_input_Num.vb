' A numeric keypad user control that types into one attached input control: a TextBox, ComboBox or
' NumericUpDown, named by the type string passed to Input_Box_setobj. Input_Box_setobj must be
' called before any button click or get/set call, because every member casts the stored object
' according to that string. A button click appends the button's caption, removes the last
' character, or clears the control. For a NumericUpDown, the Tag keeps the typed text so that
' digits can build up, and Value keeps the parsed number, limited to Minimum and Maximum.
Option Compare Text
Imports WindowsApplication1.MyProg

Public Class Uc_input_Num
    Private _Input_Box As Object = Nothing
    ''' <summary>
    ''' Compared in upper case with the three supported names. Any other value makes the set, clear,
    ''' delete and append steps do nothing, and makes Input_Box_GetVal return an empty string.
    ''' </summary>
    Private _Box_Type As String = ""

    Public Sub Input_Box_setobj(ByRef Input_Box As Object, ByVal Box_Type As String)
        _Input_Box = Input_Box
        _Box_Type = Box_Type
    End Sub
    ''' <summary>
    ''' For a NumericUpDown, Tag is synced to the new Value so that the next keypad digit appends to
    ''' the number shown.
    ''' </summary>
    Public Sub Input_Box_SetVal(ByVal val As String)
        Dim tmp As String = _Box_Type.ToUpper
        Select Case tmp
            Case "textbox".ToUpper
                DirectCast(_Input_Box, TextBox).Text = val
            Case "ComboBox".ToUpper
                DirectCast(_Input_Box, ComboBox).Text = val
            Case "NumericUpDown".ToUpper
                DirectCast(_Input_Box, NumericUpDown).Value = OC_DbFiledVal_Ret_DecimalVal(val)
                DirectCast(_Input_Box, NumericUpDown).Tag = DirectCast(_Input_Box, NumericUpDown).Value.ToString
        End Select
    End Sub
    Public Function Input_Box_GetVal() As String
        Dim tmp = _Box_Type.ToUpper
        Dim LDblValue As Decimal
        Select Case tmp
            Case "textbox".ToUpper
                Return DirectCast(_Input_Box, TextBox).Text
            Case "ComboBox".ToUpper
                Return DirectCast(_Input_Box, ComboBox).Text
            Case "NumericUpDown".ToUpper
                LDblValue = DirectCast(_Input_Box, NumericUpDown).Value
                Return LDblValue.ToString
            Case Else
                Return ""
        End Select
    End Function

    ''' <summary>
    ''' One handler serves every keypad button and decides the action from the caption of the
    ''' clicked button. Clear and delete are matched by a fixed caption or by the button's own Text.
    ''' Every other caption, including "." and "00", is appended.
    ''' </summary>
    Private Sub BtnNum7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnNum0.Click, BtnNum1.Click, BtnNum2.Click, BtnNum3.Click, BtnNum4.Click, BtnNum5.Click, BtnNum6.Click, BtnNum7.Click, BtnNum8.Click, BtnNum9.Click, BtnNum00.Click, BtnNumDot.Click, BtnNumDel.Click, BtnNumCls.Click
        Dim TmpCmd As New Button
        TmpCmd = DirectCast(sender, Button)
        Dim ldblVal, LDblSetval As Decimal
        Dim LStrVal As String
        Select Case TmpCmd.Text
            Case "清空", BtnNumCls.Text
                Select Case _Box_Type.ToUpper
                    Case "textbox".ToUpper
                        DirectCast(_Input_Box, TextBox).Text = ""
                    Case "ComboBox".ToUpper
                        DirectCast(_Input_Box, ComboBox).Text = ""
                    Case "NumericUpDown".ToUpper
                        ' Clearing resets the value to Minimum rather than zero. Tag follows it,
                        ' so digits typed next append to the text of the minimum.
                        DirectCast(_Input_Box, NumericUpDown).Value = DirectCast(_Input_Box, NumericUpDown).Minimum
                        DirectCast(_Input_Box, NumericUpDown).Tag = DirectCast(_Input_Box, NumericUpDown).Value.ToString
                End Select
            Case "删除", BtnNumDel.Text
                Select Case _Box_Type.ToUpper
                    Case "textbox".ToUpper
                        If DirectCast(_Input_Box, TextBox).Text.Length > 1 Then
                            DirectCast(_Input_Box, TextBox).Text = DirectCast(_Input_Box, TextBox).Text.Substring(0, DirectCast(_Input_Box, TextBox).Text.Length - 1)
                        Else
                            DirectCast(_Input_Box, TextBox).Text = ""
                        End If
                    Case "ComboBox".ToUpper
                        If DirectCast(_Input_Box, ComboBox).Text.Length > 1 Then
                            DirectCast(_Input_Box, ComboBox).Text = DirectCast(_Input_Box, ComboBox).Text.Substring(0, DirectCast(_Input_Box, ComboBox).Text.Length - 1)
                        Else
                            DirectCast(_Input_Box, ComboBox).Text = ""
                        End If
                    Case "NumericUpDown".ToUpper
                        ldblVal = OC_DbFiledVal_Ret_DecimalVal(DirectCast(_Input_Box, NumericUpDown).Value)
                        ' Deleting happens only above Minimum. It removes the last character of
                        ' the value's text and parses the rest. For example, Value 125 gives
                        ' "125", then "12", then 12. Any result below Minimum is raised to
                        ' Minimum.
                        If ldblVal > DirectCast(_Input_Box, NumericUpDown).Minimum Then
                            LStrVal = ldblVal.ToString
                            LStrVal = LStrVal.Substring(0, LStrVal.Length - 1)
                            LDblSetval = OC_DbFiledVal_Ret_DecimalVal(LStrVal)
                            If LDblSetval < DirectCast(_Input_Box, NumericUpDown).Minimum Then
                                LDblSetval = DirectCast(_Input_Box, NumericUpDown).Minimum
                            End If
                            DirectCast(_Input_Box, NumericUpDown).Value = LDblSetval
                        End If
                        ' Tag is resynced even when nothing was deleted, which drops any typed
                        ' text that was not reflected in Value.
                        DirectCast(_Input_Box, NumericUpDown).Tag = DirectCast(_Input_Box, NumericUpDown).Value.ToString
                End Select
            Case Else
                Select Case _Box_Type.ToUpper
                    Case "textbox".ToUpper
                        With DirectCast(_Input_Box, TextBox)
                            .Text &= TmpCmd.Text
                        End With
                    Case "ComboBox".ToUpper
                        With DirectCast(_Input_Box, ComboBox)
                            .Text &= TmpCmd.Text
                        End With
                    Case "NumericUpDown".ToUpper
                        With DirectCast(_Input_Box, NumericUpDown)
                            ' Digits build up in Tag, not in Value. For example, Tag "12" plus 3
                            ' gives "123", which becomes 123. If Maximum is 100, both Value and
                            ' Tag become 100, and later digits append to "100".
                            .Tag &= TmpCmd.Text
                            LDblSetval = OC_DbFiledVal_Ret_DecimalVal(DirectCast(_Input_Box, NumericUpDown).Tag)
                            If LDblSetval > .Maximum Then
                                LDblSetval = .Maximum
                                .Tag = .Maximum.ToString
                            End If
                            DirectCast(_Input_Box, NumericUpDown).Value = LDblSetval
                        End With
                End Select
        End Select

    End Sub
End Class
