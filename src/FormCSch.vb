''' <summary>
''' Limits how many of thirteen channel check boxes can be ticked at once, with the limit set by
''' which radio button is selected on Form3. Each check box's CheckedChanged handler calls the same
''' recount routine, which runs once at load as well. The recount re-enables every box and clears
''' all ticks if the limit is exceeded. It then locks the unticked boxes once the limit is reached.
''' While clearing, the handlers are detached and then reattached so that the clearing does not
''' re-enter the recount. The back and next buttons both close the form, and each leaves a different
''' Tag value for whatever reads it afterwards.
''' </summary>
Public Class FormCSch
    ''' <summary>
    ''' Declared with upper bound 13 (fourteen slots), but only indexes 0 to 12 are filled at load,
    ''' and every loop stops at 12.
    ''' </summary>
    Dim CheckBoxArray(13) As CheckBox
    Private Sub CheckBox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged
        チェック()
    End Sub
    Private Sub CheckBox4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox4.CheckedChanged
        チェック()
    End Sub
    Private Sub CheckBox6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox6.CheckedChanged
        チェック()
    End Sub
    Private Sub CheckBox8_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox8.CheckedChanged
        チェック()
    End Sub
    Private Sub CheckBox10_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox10.CheckedChanged
        チェック()
    End Sub
    Private Sub CheckBox12_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox12.CheckedChanged
        チェック()
    End Sub
    Private Sub CheckBox14_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox14.CheckedChanged
        チェック()
    End Sub
    Private Sub CheckBox16_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox16.CheckedChanged
        チェック()
    End Sub
    Private Sub CheckBox18_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox18.CheckedChanged
        チェック()
    End Sub
    Private Sub CheckBox20_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox20.CheckedChanged
        チェック()
    End Sub
    Private Sub CheckBox22_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox22.CheckedChanged
        チェック()
    End Sub
    Private Sub CheckBox24_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox24.CheckedChanged
        チェック()
    End Sub
    Private Sub CheckBox26_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox26.CheckedChanged
        チェック()
    End Sub


    ''' <summary>
    ''' Example with a limit of 3: ticking a third box leaves the three ticked boxes enabled and
    ''' disables the other ten. Unticking one of them re-enables all thirteen.
    ''' </summary>
    Private Sub チェック()
        Dim 選択済数 As Integer = 0
        Dim 上限数 As Integer
        ' If neither radio button is checked, 上限数 keeps its default of 0. Any tick then exceeds
        ' the limit and is cleared, and every box is then disabled.
        If Form3.RadioButton1頁.Checked = True Then
            上限数 = 3
            Label2.Text = "※最大3チャンネル"
        ElseIf Form3.RadioButton3頁.Checked = True Then
            上限数 = 18
            Label2.Text = "※最大18チャンネル"
        End If
        Dim i As Integer
        ' Every box is re-enabled before the limit checks, so boxes locked by an earlier call
        ' unlock once the count drops below the limit.
        For i = 0 To 12
            If CheckBoxArray(i).Checked = True Then 選択済数 = 選択済数 + 1
            CheckBoxArray(i).Enabled = True
        Next
        ' Setting Checked to False would raise CheckedChanged and call this routine again for each
        ' box. The handlers are detached around the clearing loop to prevent that.
        CheckedChanged無効()
        ' Over-limit selections are not trimmed; all ticks are dropped. For example, four ticked
        ' boxes against a limit of 3 leaves none ticked and the count at 0.
        If 選択済数 > 上限数 Then
            For i = 0 To 12
                CheckBoxArray(i).Checked = False
            Next
            選択済数 = 0
        End If
        CheckedChanged有効()
        ' The test uses >= so the lock applies exactly at the limit. Ticked boxes stay enabled so
        ' the user can still untick them.
        If 選択済数 >= 上限数 Then
            For i = 0 To 12
                If CheckBoxArray(i).Checked = False Then CheckBoxArray(i).Enabled = False
            Next
        End If
    End Sub


    Private Sub FormCSch_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The array must be filled before the first call to チェック below, since that routine reads
        ' every element from 0 to 12.
        CheckBoxArray(0) = CheckBox2 : CheckBoxArray(1) = CheckBox4 : CheckBoxArray(2) = CheckBox6 : CheckBoxArray(3) = CheckBox8 : CheckBoxArray(4) = CheckBox10
        CheckBoxArray(5) = CheckBox12 : CheckBoxArray(6) = CheckBox14 : CheckBoxArray(7) = CheckBox16 : CheckBoxArray(8) = CheckBox18 : CheckBoxArray(9) = CheckBox20
        CheckBoxArray(10) = CheckBox22 : CheckBoxArray(11) = CheckBox24 : CheckBoxArray(12) = CheckBox26

        チェック()
    End Sub

    Private Sub ButtonBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonBack.Click
        ' The Tag marks that the form was left with the back button, as opposed to the value set
        ' by the next button.
        Me.Tag = "戻る"
        Me.Close()
    End Sub
    Private Sub ButtonNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonNext.Click
        Me.Tag = ""
        Me.Close()
    End Sub


    ''' <summary>
    ''' The Handles clauses already attach each handler once. Calls to this routine must be paired
    ''' with CheckedChanged有効, or a box would end up with no handler or with its handler attached
    ''' twice.
    ''' </summary>
    Private Sub CheckedChanged無効()
        RemoveHandler CheckBox2.CheckedChanged, AddressOf CheckBox2_CheckedChanged
        RemoveHandler CheckBox4.CheckedChanged, AddressOf CheckBox4_CheckedChanged
        RemoveHandler CheckBox6.CheckedChanged, AddressOf CheckBox6_CheckedChanged
        RemoveHandler CheckBox8.CheckedChanged, AddressOf CheckBox8_CheckedChanged
        RemoveHandler CheckBox10.CheckedChanged, AddressOf CheckBox10_CheckedChanged
        RemoveHandler CheckBox12.CheckedChanged, AddressOf CheckBox12_CheckedChanged
        RemoveHandler CheckBox14.CheckedChanged, AddressOf CheckBox14_CheckedChanged
        RemoveHandler CheckBox16.CheckedChanged, AddressOf CheckBox16_CheckedChanged
        RemoveHandler CheckBox18.CheckedChanged, AddressOf CheckBox18_CheckedChanged
        RemoveHandler CheckBox20.CheckedChanged, AddressOf CheckBox20_CheckedChanged
        RemoveHandler CheckBox22.CheckedChanged, AddressOf CheckBox22_CheckedChanged
        RemoveHandler CheckBox24.CheckedChanged, AddressOf CheckBox24_CheckedChanged
        RemoveHandler CheckBox26.CheckedChanged, AddressOf CheckBox26_CheckedChanged
    End Sub
    Private Sub CheckedChanged有効()
        AddHandler CheckBox2.CheckedChanged, AddressOf CheckBox2_CheckedChanged
        AddHandler CheckBox4.CheckedChanged, AddressOf CheckBox4_CheckedChanged
        AddHandler CheckBox6.CheckedChanged, AddressOf CheckBox6_CheckedChanged
        AddHandler CheckBox8.CheckedChanged, AddressOf CheckBox8_CheckedChanged
        AddHandler CheckBox10.CheckedChanged, AddressOf CheckBox10_CheckedChanged
        AddHandler CheckBox12.CheckedChanged, AddressOf CheckBox12_CheckedChanged
        AddHandler CheckBox14.CheckedChanged, AddressOf CheckBox14_CheckedChanged
        AddHandler CheckBox16.CheckedChanged, AddressOf CheckBox16_CheckedChanged
        AddHandler CheckBox18.CheckedChanged, AddressOf CheckBox18_CheckedChanged
        AddHandler CheckBox20.CheckedChanged, AddressOf CheckBox20_CheckedChanged
        AddHandler CheckBox22.CheckedChanged, AddressOf CheckBox22_CheckedChanged
        AddHandler CheckBox24.CheckedChanged, AddressOf CheckBox24_CheckedChanged
        AddHandler CheckBox26.CheckedChanged, AddressOf CheckBox26_CheckedChanged
    End Sub
End Class
