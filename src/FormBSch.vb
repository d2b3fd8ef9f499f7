''' <summary>
''' Limits how many of twelve check boxes may be ticked at once, with a cap of 3 or 18 chosen by
''' which radio button is set on Form3. Each box's CheckedChanged handler and the form's Load run
''' the same check routine. That routine counts the ticked boxes through CheckBoxArray, clears them
''' all if the cap is exceeded, and disables the unticked ones once the cap is reached. Load must
''' fill CheckBoxArray before the routine first runs. The Back and Next buttons both close the form
''' and differ only in the text they leave in Tag.
''' </summary>
Public Class FormBSch
    ''' <summary>
    ''' Only indexes 0 to 11 are filled, in Load, with the odd-numbered boxes in order, and the
    ''' routine's loops read just those twelve.
    ''' </summary>
    Dim CheckBoxArray(12) As CheckBox

    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        チェック()
    End Sub

    Private Sub CheckBox3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox3.CheckedChanged
        チェック()
    End Sub

    Private Sub CheckBox5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox5.CheckedChanged
        チェック()
    End Sub

    Private Sub CheckBox7_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox7.CheckedChanged
        チェック()
    End Sub

    Private Sub CheckBox9_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox9.CheckedChanged
        チェック()
    End Sub

    Private Sub CheckBox11_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox11.CheckedChanged
        チェック()
    End Sub

    Private Sub CheckBox13_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox13.CheckedChanged
        チェック()
    End Sub

    Private Sub CheckBox15_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox15.CheckedChanged
        チェック()
    End Sub

    Private Sub CheckBox17_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox17.CheckedChanged
        チェック()
    End Sub

    Private Sub CheckBox19_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox19.CheckedChanged
        チェック()
    End Sub

    Private Sub CheckBox21_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox21.CheckedChanged
        チェック()
    End Sub

    Private Sub CheckBox23_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox23.CheckedChanged
        チェック()
    End Sub

    ''' <summary>
    ''' LimitChannel stays 0 when neither radio button is set, so any ticked box then clears every
    ''' box and all twelve end up disabled, while Label2 keeps its previous text. With only twelve
    ''' boxes the 18 cap can never be reached, so in that mode no box is ever disabled.
    ''' </summary>
    Private Sub チェック()
        Dim LimitChannel As Integer
        Dim count As Integer = 0
        If Form3.RadioButton1頁.Checked = True Then
            LimitChannel = 3
            Label2.Text = "※最大3チャンネル"
        ElseIf Form3.RadioButton3頁.Checked = True Then
            LimitChannel = 18
            Label2.Text = "※最大18チャンネル"
        End If
        ' Every box is re-enabled while counting, so the disabled state is rebuilt from scratch on
        ' each call and boxes come back after one is unticked.
        For i As Integer = 0 To 11
            If CheckBoxArray(i).Checked = True Then
                count += 1
            End If
            CheckBoxArray(i).Enabled = True
        Next

        ' The handlers are detached while boxes are unticked in code, otherwise each Checked =
        ' False would re-enter this routine in the middle of the loop.
        CheckedChanged無効()
        ' Going over the cap, for example 5 ticked against a cap of 3, clears every box rather
        ' than trimming back to the cap, and count is reset to match.
        If count > LimitChannel Then
            For i As Integer = 0 To 11
                CheckBoxArray(i).Checked = False
            Next
            count = 0
        End If
        CheckedChanged有効()
        ' With a cap of 3, ticking the third box gives a count of 3. That is not above 3, so
        ' nothing is cleared, but 3 >= 3, so the nine unticked boxes are disabled and a fourth
        ' cannot be ticked.
        If count >= LimitChannel Then
            For i As Integer = 0 To 11
                If CheckBoxArray(i).Checked = False Then
                    CheckBoxArray(i).Enabled = False
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' The array is filled before the first check call because the routine reads every element;
    ''' calling it here applies the current cap and label as the form opens.
    ''' </summary>
    Private Sub FormBSch_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        CheckBoxArray(0) = CheckBox1
        CheckBoxArray(1) = CheckBox3
        CheckBoxArray(2) = CheckBox5
        CheckBoxArray(3) = CheckBox7
        CheckBoxArray(4) = CheckBox9
        CheckBoxArray(5) = CheckBox11
        CheckBoxArray(6) = CheckBox13
        CheckBoxArray(7) = CheckBox15
        CheckBoxArray(8) = CheckBox17
        CheckBoxArray(9) = CheckBox19
        CheckBoxArray(10) = CheckBox21
        CheckBoxArray(11) = CheckBox23
        チェック()
    End Sub

    ''' <summary>
    ''' Setting Tag to "戻る" marks a close through Back, which code reading Tag after the form closes
    ''' can tell apart from Next's empty string.
    ''' </summary>
    Private Sub ButtonBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonBack.Click
        Me.Tag = "戻る"
        Me.Close()
    End Sub

    Private Sub ButtonNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonNext.Click
        Me.Tag = ""
        Me.Close()
    End Sub

    ''' <summary>
    ''' This removes the handlers attached by the Handles clauses and must be followed by
    ''' CheckedChanged有効, or ticking a box will no longer run the check.
    ''' </summary>
    Private Sub CheckedChanged無効()
        RemoveHandler CheckBox1.CheckedChanged, AddressOf CheckBox1_CheckedChanged
        RemoveHandler CheckBox3.CheckedChanged, AddressOf CheckBox3_CheckedChanged
        RemoveHandler CheckBox5.CheckedChanged, AddressOf CheckBox5_CheckedChanged
        RemoveHandler CheckBox7.CheckedChanged, AddressOf CheckBox7_CheckedChanged
        RemoveHandler CheckBox9.CheckedChanged, AddressOf CheckBox9_CheckedChanged
        RemoveHandler CheckBox11.CheckedChanged, AddressOf CheckBox11_CheckedChanged
        RemoveHandler CheckBox13.CheckedChanged, AddressOf CheckBox13_CheckedChanged
        RemoveHandler CheckBox15.CheckedChanged, AddressOf CheckBox15_CheckedChanged
        RemoveHandler CheckBox17.CheckedChanged, AddressOf CheckBox17_CheckedChanged
        RemoveHandler CheckBox19.CheckedChanged, AddressOf CheckBox19_CheckedChanged
        RemoveHandler CheckBox21.CheckedChanged, AddressOf CheckBox21_CheckedChanged
        RemoveHandler CheckBox23.CheckedChanged, AddressOf CheckBox23_CheckedChanged
    End Sub

    Private Sub CheckedChanged有効()
        AddHandler CheckBox1.CheckedChanged, AddressOf CheckBox1_CheckedChanged
        AddHandler CheckBox3.CheckedChanged, AddressOf CheckBox3_CheckedChanged
        AddHandler CheckBox5.CheckedChanged, AddressOf CheckBox5_CheckedChanged
        AddHandler CheckBox7.CheckedChanged, AddressOf CheckBox7_CheckedChanged
        AddHandler CheckBox9.CheckedChanged, AddressOf CheckBox9_CheckedChanged
        AddHandler CheckBox11.CheckedChanged, AddressOf CheckBox11_CheckedChanged
        AddHandler CheckBox13.CheckedChanged, AddressOf CheckBox13_CheckedChanged
        AddHandler CheckBox15.CheckedChanged, AddressOf CheckBox15_CheckedChanged
        AddHandler CheckBox17.CheckedChanged, AddressOf CheckBox17_CheckedChanged
        AddHandler CheckBox19.CheckedChanged, AddressOf CheckBox19_CheckedChanged
        AddHandler CheckBox21.CheckedChanged, AddressOf CheckBox21_CheckedChanged
        AddHandler CheckBox23.CheckedChanged, AddressOf CheckBox23_CheckedChanged
    End Sub
End Class
