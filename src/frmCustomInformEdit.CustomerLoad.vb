' Loads a single TR_Custom_Inform record, selected by the list number in m_strBListNo, into the
' form's text boxes, combo boxes, labels, check box and date pickers. GetCustomInform builds the
' query in the class field sqlstr and holds the result in the class field mds. It copies each
' column only when it is not null, so a null column leaves that control's earlier value in place.
' Any runtime error ends the load early without notice to the caller.
Partial Public Class frmCustomInformEdit
    Inherits DevComponents.DotNetBar.OfficeForm

    Private Sub GetCustomInform()
        ' Any error, such as a failed query or a column that will not convert, jumps to L0;
        ' controls filled before that point keep their new values and later ones stay untouched.
        On Error GoTo L0

        ' A blank or non-numeric list number returns before any query runs; for example " 42 "
        ' passes and is trimmed to 42.
        If Not IsNumeric(Trim(m_strBListNo)) Then Exit Sub

        ' The number goes into the WHERE clause unquoted, so the IsNumeric check above is what
        ' keeps this a plain numeric comparison.
        sqlstr = "SELECT * FROM TR_Custom_Inform WHERE ListNo=" & Trim(m_strBListNo)
        mds = GetDateSet(sqlstr, True, False)

        ' A Nothing result, zero tables or zero rows all leave the form unchanged.
        If Not (mds Is Nothing) Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    ' Only the first row is read; if more than one row shares the ListNo, the
                    ' others are ignored. Trim turns each column value into a string before it is
                    ' assigned.
                    If Not IsDBNull(mds.Tables(0).Rows(0)("CustomNo")) Then TextBoxA1.Text = Trim(mds.Tables(0).Rows(0)("CustomNo"))
                    If Not IsDBNull(mds.Tables(0).Rows(0)("CustomName")) Then TextBoxA2.Text = Trim(mds.Tables(0).Rows(0)("CustomName"))
                    If Not IsDBNull(mds.Tables(0).Rows(0)("CustomSpell")) Then TextBoxA3.Text = Trim(mds.Tables(0).Rows(0)("CustomSpell"))
                    If Not IsDBNull(mds.Tables(0).Rows(0)("AgreeNo")) Then TextBoxA4.Text = Trim(mds.Tables(0).Rows(0)("AgreeNo"))
                    If Not IsDBNull(mds.Tables(0).Rows(0)("AgreeSettlementType")) Then TextBoxA5.Text = Trim(mds.Tables(0).Rows(0)("AgreeSettlementType"))
                    If Not IsDBNull(mds.Tables(0).Rows(0)("CustomType")) Then
                        ' The stored value is added to Items before Text is set, so it is present
                        ' in the list. It is added only when the list does not already hold it.
                        If Not ComboBoxA1.Items.Contains(Trim(mds.Tables(0).Rows(0)("CustomType"))) Then ComboBoxA1.Items.Add(Trim(mds.Tables(0).Rows(0)("CustomType")))
                        ComboBoxA1.Text = Trim(mds.Tables(0).Rows(0)("CustomType"))
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0)("AgreeType")) Then
                        If Not ComboBoxA2.Items.Contains(Trim(mds.Tables(0).Rows(0)("AgreeType"))) Then ComboBoxA2.Items.Add(Trim(mds.Tables(0).Rows(0)("AgreeType")))
                        ComboBoxA2.Text = Trim(mds.Tables(0).Rows(0)("AgreeType"))
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0)("AgreeSaler")) Then
                        If Not ComboBoxA3.Items.Contains(Trim(mds.Tables(0).Rows(0)("AgreeSaler"))) Then ComboBoxA3.Items.Add(Trim(mds.Tables(0).Rows(0)("AgreeSaler")))
                        ComboBoxA3.Text = Trim(mds.Tables(0).Rows(0)("AgreeSaler"))
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0)("LinkMan")) Then TextBoxB1.Text = Trim(mds.Tables(0).Rows(0)("LinkMan"))
                    If Not IsDBNull(mds.Tables(0).Rows(0)("LinkTelNo")) Then TextBoxB2.Text = Trim(mds.Tables(0).Rows(0)("LinkTelNo"))
                    If Not IsDBNull(mds.Tables(0).Rows(0)("LinkFax")) Then TextBoxB3.Text = Trim(mds.Tables(0).Rows(0)("LinkFax"))
                    If Not IsDBNull(mds.Tables(0).Rows(0)("LinkManIDNo")) Then TextBoxB4.Text = Trim(mds.Tables(0).Rows(0)("LinkManIDNo"))
                    If Not IsDBNull(mds.Tables(0).Rows(0)("LinkManAddress")) Then TextBoxB5.Text = Trim(mds.Tables(0).Rows(0)("LinkManAddress"))
                    ' Unlike the other combo boxes, the stored value is not added to Items first,
                    ' so ComboBoxB1 gets only its Text set.
                    If Not IsDBNull(mds.Tables(0).Rows(0)("LinkManSex")) Then ComboBoxB1.Text = Trim(mds.Tables(0).Rows(0)("LinkManSex"))
                    If Not IsDBNull(mds.Tables(0).Rows(0)("LinkManDepart")) Then
                        If Not ComboBoxB2.Items.Contains(Trim(mds.Tables(0).Rows(0)("LinkManDepart"))) Then ComboBoxB2.Items.Add(Trim(mds.Tables(0).Rows(0)("LinkManDepart")))
                        ComboBoxB2.Text = Trim(mds.Tables(0).Rows(0)("LinkManDepart"))
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0)("LinkManIDType")) Then
                        If Not ComboBoxB3.Items.Contains(Trim(mds.Tables(0).Rows(0)("LinkManIDType"))) Then ComboBoxB3.Items.Add(Trim(mds.Tables(0).Rows(0)("LinkManIDType")))
                        ComboBoxB3.Text = Trim(mds.Tables(0).Rows(0)("LinkManIDType"))
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0)("LinkManDuty")) Then
                        If Not ComboBoxB4.Items.Contains(Trim(mds.Tables(0).Rows(0)("LinkManDuty"))) Then ComboBoxB4.Items.Add(Trim(mds.Tables(0).Rows(0)("LinkManDuty")))
                        ComboBoxB4.Text = Trim(mds.Tables(0).Rows(0)("LinkManDuty"))
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0)("LinkManLike")) Then TextBoxC1.Text = Trim(mds.Tables(0).Rows(0)("LinkManLike"))
                    If Not IsDBNull(mds.Tables(0).Rows(0)("LinkManJH")) Then TextBoxC2.Text = Trim(mds.Tables(0).Rows(0)("LinkManJH"))
                    If Not IsDBNull(mds.Tables(0).Rows(0)("Remarks")) Then TextBoxC3.Text = Trim(mds.Tables(0).Rows(0)("Remarks"))
                    If Not IsDBNull(mds.Tables(0).Rows(0)("HangPswd")) Then TextBoxD1.Text = Trim(mds.Tables(0).Rows(0)("HangPswd"))
                    ' These two variables are reused for several columns, and each assignment
                    ' converts the column value implicitly, so a value that cannot convert raises
                    ' an error to L0.
                    Dim dValue As Date
                    Dim nValue As Double
                    If Not IsDBNull(mds.Tables(0).Rows(0)("HangLimit")) Then
                        nValue = mds.Tables(0).Rows(0)("HangLimit")
                        ' The Double is shown in its default format, so 2000 displays as "2000"
                        ' and 1500.5 as "1500.5".
                        TextBoxD2.Text = Trim(nValue.ToString)
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0)("TradeTime")) Then
                        dValue = mds.Tables(0).Rows(0)("TradeTime")
                        ' The format keeps year, month, day, 24-hour hour and minute and drops the
                        ' seconds.
                        LabelT1.Text = dValue.ToString("yyyy-MM-dd HH:mm")
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0)("TradeMan")) Then LabelT2.Text = Trim(mds.Tables(0).Rows(0)("TradeMan"))
                    If Not IsDBNull(mds.Tables(0).Rows(0)("CustomState")) Then LabelT3.Text = Trim(mds.Tables(0).Rows(0)("CustomState"))
                    If Not IsDBNull(mds.Tables(0).Rows(0)("HangSumAll")) Then
                        nValue = mds.Tables(0).Rows(0)("HangSumAll")
                        LabelT4.Text = Trim(nValue.ToString)
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0)("ScoreSumAll")) Then
                        nValue = mds.Tables(0).Rows(0)("ScoreSumAll")
                        LabelT5.Text = Trim(nValue.ToString)
                    End If
                    ' AndAlso keeps the comparison from running on DBNull. The box is only ever
                    ' set to True here, so a zero or null flag leaves its previous state.
                    If Not IsDBNull(mds.Tables(0).Rows(0)("HangFlag")) AndAlso mds.Tables(0).Rows(0)("HangFlag") > 0 Then CheckBox1.Checked = True
                    If Not IsDBNull(mds.Tables(0).Rows(0)("RateName")) Then TextBoxP1.Text = Trim(mds.Tables(0).Rows(0)("RateName"))
                    ' Trim turns the date into a string, and assigning it to Value converts it
                    ' back to a date.
                    If Not IsDBNull(mds.Tables(0).Rows(0)("AgreeDate")) Then DateTime1.Value = Trim(mds.Tables(0).Rows(0)("AgreeDate"))
                    If Not IsDBNull(mds.Tables(0).Rows(0)("AgreeStart")) Then DateTime2.Value = Trim(mds.Tables(0).Rows(0)("AgreeStart"))
                    If Not IsDBNull(mds.Tables(0).Rows(0)("AgreeEnd")) Then DateTime3.Value = Trim(mds.Tables(0).Rows(0)("AgreeEnd"))
                    If Not IsDBNull(mds.Tables(0).Rows(0)("LinkManBorth")) Then DateTime4.Value = Trim(mds.Tables(0).Rows(0)("LinkManBorth"))
                End If
            End If

            ' Clear empties the rows of the dataset's tables but keeps the dataset object in mds.
            mds.Clear()
        End If
        ' Returning here keeps the normal path from running into the error handler below.
        Exit Sub
L0:
        ' The error is discarded, so the caller gets a normal return whether or not the load
        ' finished.
        Err.Clear()
    End Sub

End Class
