''' <summary>
''' Lets the user pick channels from 40 check boxes while capping how many can be checked, with the
''' cap set by which of two radio buttons on Form3 is selected. Every box's CheckedChanged handler
''' calls チェック, which recounts the checked boxes, clears all of them when the count is above the
''' cap, and disables the unchecked ones once the cap is reached. CheckBoxArray, filled in Load, is
''' the shared list that チェック walks, so it must be filled before チェック first runs. Either button
''' closes the form, each leaving its own value in Tag.
''' </summary>
Public Class FormUHFch

    'チェックボックス配列
    Private CheckBoxArray(40) As CheckBox


#Region "チェックイベント"
    ''' <summary>
    ''' Each of the 40 handlers in this region only calls チェック. That method rereads every box, so it
    ''' does not matter which box raised the event. A new box needs a handler here, an entry in
    ''' Load, lines in both CheckedChanged無効 and CheckedChanged有効, and wider loop bounds in チェック.
    ''' </summary>
    Private Sub CheckBox13_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox13.CheckedChanged
        チェック()
    End Sub

    Private Sub CheckBox14_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox14.CheckedChanged
        チェック()
    End Sub

    Private Sub CheckBox15_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox15.CheckedChanged
        チェック()

    End Sub

    Private Sub CheckBox16_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox16.CheckedChanged
        チェック()

    End Sub

    Private Sub CheckBox17_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox17.CheckedChanged
        チェック()

    End Sub

    Private Sub CheckBox18_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox18.CheckedChanged
        チェック()

    End Sub

    Private Sub CheckBox19_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox19.CheckedChanged
        チェック()

    End Sub

    Private Sub CheckBox20_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox20.CheckedChanged
        チェック()

    End Sub

    Private Sub CheckBox21_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox21.CheckedChanged
        チェック()

    End Sub

    Private Sub CheckBox22_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox22.CheckedChanged
        チェック()

    End Sub

    Private Sub CheckBox23_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox23.CheckedChanged
        チェック()

    End Sub

    Private Sub CheckBox24_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox24.CheckedChanged
        チェック()

    End Sub

    Private Sub CheckBox25_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox25.CheckedChanged
        チェック()

    End Sub

    Private Sub CheckBox26_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox26.CheckedChanged
        チェック()

    End Sub

    Private Sub CheckBox27_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox27.CheckedChanged
        チェック()

    End Sub

    Private Sub CheckBox28_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox28.CheckedChanged
        チェック()

    End Sub

    Private Sub CheckBox29_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox29.CheckedChanged
        チェック()

    End Sub

    Private Sub CheckBox30_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox30.CheckedChanged
        チェック()

    End Sub

    Private Sub CheckBox31_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox31.CheckedChanged
        チェック()

    End Sub

    Private Sub CheckBox32_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox32.CheckedChanged
        チェック()

    End Sub

    Private Sub CheckBox33_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox33.CheckedChanged
        チェック()

    End Sub

    Private Sub CheckBox34_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox34.CheckedChanged
        チェック()

    End Sub

    Private Sub CheckBox35_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox35.CheckedChanged
        チェック()

    End Sub

    Private Sub CheckBox36_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox36.CheckedChanged
        チェック()

    End Sub

    Private Sub CheckBox37_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox37.CheckedChanged
        チェック()

    End Sub

    Private Sub CheckBox38_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox38.CheckedChanged
        チェック()

    End Sub

    Private Sub CheckBox39_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox39.CheckedChanged
        チェック()

    End Sub

    Private Sub CheckBox40_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox40.CheckedChanged
        チェック()

    End Sub

    Private Sub CheckBox41_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox41.CheckedChanged
        チェック()

    End Sub

    Private Sub CheckBox42_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox42.CheckedChanged
        チェック()

    End Sub

    Private Sub CheckBox43_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox43.CheckedChanged
        チェック()

    End Sub

    Private Sub CheckBox44_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox44.CheckedChanged
        チェック()

    End Sub

    Private Sub CheckBox45_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox45.CheckedChanged
        チェック()

    End Sub

    Private Sub CheckBox46_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox46.CheckedChanged
        チェック()

    End Sub

    Private Sub CheckBox47_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox47.CheckedChanged
        チェック()

    End Sub

    Private Sub CheckBox48_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox48.CheckedChanged
        チェック()

    End Sub

    Private Sub CheckBox49_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox49.CheckedChanged
        チェック()
    End Sub

    Private Sub CheckBox50_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox50.CheckedChanged
        チェック()

    End Sub

    Private Sub CheckBox51_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox51.CheckedChanged
        チェック()

    End Sub

    Private Sub CheckBox52_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox52.CheckedChanged
        チェック()

    End Sub
#End Region

    ''' <summary>
    ''' Rebuilds the whole selection state on every call instead of reacting only to the box that
    ''' changed, so calling it again with nothing changed leaves every box as it was. The cap is
    ''' read again from Form3 on each call rather than cached.
    ''' </summary>
    Private Sub チェック()

        ' Counts checked boxes before any change is made, so it includes the box the user just
        ' ticked. It is set back to zero after a full clear so the disabling step at the end sees
        ' an empty selection.
        Dim iChCount As Integer
        iChCount = 0

        Dim iCount As Integer
        ' If neither radio button is checked, this stays at its default of 0. Then any checked box
        ' causes a full clear, and because 0 >= 0 every box ends up disabled.
        Dim iChMAX As Integer

        ' Only these two branches set a cap: 12 for RadioButton1頁 and 18 for RadioButton3頁. The
        ' first is tested first, so it wins if both are checked. Label2 is rewritten only inside
        ' these branches.
        If Form3.RadioButton1頁.Checked = True Then
            iChMAX = 12
            Label2.Text = "※最大12チャンネル"
        ElseIf Form3.RadioButton3頁.Checked = True Then
            iChMAX = 18
            Label2.Text = "※最大18チャンネル"
        End If

        ' Indices 0 to 39 are exactly the slots Load fills, in the same order as CheckBox13
        ' through CheckBox52.
        For iCount = 0 To 39
            If CheckBoxArray(iCount).Checked = True Then iChCount = iChCount + 1
            ' Every box is re-enabled on each pass so that dropping back below the limit frees
            ' them. For example, unchecking one of 12 leaves 11 < 12, and the disabling block
            ' below is skipped.
            CheckBoxArray(iCount).Enabled = True
        Next
        ' Detaching first stops the Checked = False assignments below from raising CheckedChanged
        ' and calling チェック again for each cleared box. Without this, the method would run up to 40
        ' times in nested calls.
        CheckedChanged無効()
        ' When the count is strictly above the cap, every box is cleared, not just the newest one.
        ' Unchecked boxes are disabled once the cap is reached, so this case arises when more
        ' boxes are already checked than the current cap allows. For example, 15 checked with a
        ' cap of 12 when チェック runs from Load.
        If iChCount > iChMAX Then
            For iCount = 0 To 39
                CheckBoxArray(iCount).Checked = False
            Next
            ' Resetting the count makes the test at the end false (0 is below 12 or 18). So after
            ' a clear, every box stays enabled from the first loop.
            iChCount = 0
        End If
        ' This reattaches what CheckedChanged無効 detached, leaving one subscription per box as the
        ' Handles clauses set it. Calling CheckedChanged有効 without a prior CheckedChanged無効 would
        ' attach a second copy and run チェック twice per click.
        CheckedChanged有効()

        ' At exactly the cap, for example 12 of 12, the unchecked boxes are disabled so a 13th
        ' cannot be picked. The checked ones stay enabled so the user can still reduce the
        ' selection.
        If iChCount >= iChMAX Then
            For iCount = 0 To 39
                If CheckBoxArray(iCount).Checked = False Then CheckBoxArray(iCount).Enabled = False
            Next
        End If

    End Sub

    ''' <summary>
    ''' Builds the array that チェック depends on, then runs チェック once so the cap label and the enabled
    ''' states match Form3's current choice as soon as the form opens.
    ''' </summary>
    Private Sub FormUHFch_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        ' Index equals the box number minus 13, for example CheckBox13 is slot 0 and CheckBox52 is
        ' slot 39. Assigning slots raises no events, so チェック first runs only from the call at the
        ' end, after all 40 slots are set.
        CheckBoxArray(0) = CheckBox13
        CheckBoxArray(1) = CheckBox14
        CheckBoxArray(2) = CheckBox15
        CheckBoxArray(3) = CheckBox16
        CheckBoxArray(4) = CheckBox17
        CheckBoxArray(5) = CheckBox18
        CheckBoxArray(6) = CheckBox19
        CheckBoxArray(7) = CheckBox20
        CheckBoxArray(8) = CheckBox21
        CheckBoxArray(9) = CheckBox22
        CheckBoxArray(10) = CheckBox23
        CheckBoxArray(11) = CheckBox24
        CheckBoxArray(12) = CheckBox25
        CheckBoxArray(13) = CheckBox26
        CheckBoxArray(14) = CheckBox27
        CheckBoxArray(15) = CheckBox28
        CheckBoxArray(16) = CheckBox29
        CheckBoxArray(17) = CheckBox30
        CheckBoxArray(18) = CheckBox31
        CheckBoxArray(19) = CheckBox32
        CheckBoxArray(20) = CheckBox33
        CheckBoxArray(21) = CheckBox34
        CheckBoxArray(22) = CheckBox35
        CheckBoxArray(23) = CheckBox36
        CheckBoxArray(24) = CheckBox37
        CheckBoxArray(25) = CheckBox38
        CheckBoxArray(26) = CheckBox39
        CheckBoxArray(27) = CheckBox40
        CheckBoxArray(28) = CheckBox41
        CheckBoxArray(29) = CheckBox42
        CheckBoxArray(30) = CheckBox43
        CheckBoxArray(31) = CheckBox44
        CheckBoxArray(32) = CheckBox45
        CheckBoxArray(33) = CheckBox46
        CheckBoxArray(34) = CheckBox47
        CheckBoxArray(35) = CheckBox48
        CheckBoxArray(36) = CheckBox49
        CheckBoxArray(37) = CheckBox50
        CheckBoxArray(38) = CheckBox51
        CheckBoxArray(39) = CheckBox52

        チェック()

    End Sub

    ''' <summary>
    ''' Tag is set before Close, so the value is already in place once the form has closed. This
    ''' button leaves a different Tag value from ButtonBack, and the check box states are left
    ''' untouched.
    ''' </summary>
    Private Sub ButtonNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonNext.Click

        Me.Tag = ""
        Close()


    End Sub

    ''' <summary>
    ''' Follows the same pattern as ButtonNext but stores 戻る in Tag, so the two exits can be told
    ''' apart from Tag alone. The checked boxes are not reset here either.
    ''' </summary>
    Private Sub ButtonBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonBack.Click

        Me.Tag = "戻る"
        Close()
       
    End Sub
#Region "CheckedChangedの有効無効"
    ''' <summary>
    ''' Detaches the handler that each box's Handles clause attached. It must list the same 40 pairs
    ''' as CheckedChanged有効. A box left out here would call チェック again while boxes are being
    ''' cleared. A box left out of CheckedChanged有効 would stop reacting after the first call to
    ''' チェック.
    ''' </summary>
    Private Sub CheckedChanged無効()
        RemoveHandler CheckBox13.CheckedChanged, AddressOf CheckBox13_CheckedChanged
        RemoveHandler CheckBox14.CheckedChanged, AddressOf CheckBox14_CheckedChanged
        RemoveHandler CheckBox15.CheckedChanged, AddressOf CheckBox15_CheckedChanged
        RemoveHandler CheckBox16.CheckedChanged, AddressOf CheckBox16_CheckedChanged
        RemoveHandler CheckBox17.CheckedChanged, AddressOf CheckBox17_CheckedChanged
        RemoveHandler CheckBox18.CheckedChanged, AddressOf CheckBox18_CheckedChanged
        RemoveHandler CheckBox19.CheckedChanged, AddressOf CheckBox19_CheckedChanged
        RemoveHandler CheckBox20.CheckedChanged, AddressOf CheckBox20_CheckedChanged
        RemoveHandler CheckBox21.CheckedChanged, AddressOf CheckBox21_CheckedChanged
        RemoveHandler CheckBox22.CheckedChanged, AddressOf CheckBox22_CheckedChanged
        RemoveHandler CheckBox23.CheckedChanged, AddressOf CheckBox23_CheckedChanged
        RemoveHandler CheckBox24.CheckedChanged, AddressOf CheckBox24_CheckedChanged
        RemoveHandler CheckBox25.CheckedChanged, AddressOf CheckBox25_CheckedChanged
        RemoveHandler CheckBox26.CheckedChanged, AddressOf CheckBox26_CheckedChanged
        RemoveHandler CheckBox27.CheckedChanged, AddressOf CheckBox27_CheckedChanged
        RemoveHandler CheckBox28.CheckedChanged, AddressOf CheckBox28_CheckedChanged
        RemoveHandler CheckBox29.CheckedChanged, AddressOf CheckBox29_CheckedChanged
        RemoveHandler CheckBox30.CheckedChanged, AddressOf CheckBox30_CheckedChanged
        RemoveHandler CheckBox31.CheckedChanged, AddressOf CheckBox31_CheckedChanged
        RemoveHandler CheckBox32.CheckedChanged, AddressOf CheckBox32_CheckedChanged
        RemoveHandler CheckBox33.CheckedChanged, AddressOf CheckBox33_CheckedChanged
        RemoveHandler CheckBox34.CheckedChanged, AddressOf CheckBox34_CheckedChanged
        RemoveHandler CheckBox35.CheckedChanged, AddressOf CheckBox35_CheckedChanged
        RemoveHandler CheckBox36.CheckedChanged, AddressOf CheckBox36_CheckedChanged
        RemoveHandler CheckBox37.CheckedChanged, AddressOf CheckBox37_CheckedChanged
        RemoveHandler CheckBox38.CheckedChanged, AddressOf CheckBox38_CheckedChanged
        RemoveHandler CheckBox39.CheckedChanged, AddressOf CheckBox39_CheckedChanged
        RemoveHandler CheckBox40.CheckedChanged, AddressOf CheckBox40_CheckedChanged
        RemoveHandler CheckBox41.CheckedChanged, AddressOf CheckBox41_CheckedChanged
        RemoveHandler CheckBox42.CheckedChanged, AddressOf CheckBox42_CheckedChanged
        RemoveHandler CheckBox43.CheckedChanged, AddressOf CheckBox43_CheckedChanged
        RemoveHandler CheckBox44.CheckedChanged, AddressOf CheckBox44_CheckedChanged
        RemoveHandler CheckBox45.CheckedChanged, AddressOf CheckBox45_CheckedChanged
        RemoveHandler CheckBox46.CheckedChanged, AddressOf CheckBox46_CheckedChanged
        RemoveHandler CheckBox47.CheckedChanged, AddressOf CheckBox47_CheckedChanged
        RemoveHandler CheckBox48.CheckedChanged, AddressOf CheckBox48_CheckedChanged
        RemoveHandler CheckBox49.CheckedChanged, AddressOf CheckBox49_CheckedChanged
        RemoveHandler CheckBox50.CheckedChanged, AddressOf CheckBox50_CheckedChanged
        RemoveHandler CheckBox51.CheckedChanged, AddressOf CheckBox51_CheckedChanged
        RemoveHandler CheckBox52.CheckedChanged, AddressOf CheckBox52_CheckedChanged

    End Sub

    ''' <summary>
    ''' Reattaches the same 40 handlers. It is called only inside チェック, right after
    ''' CheckedChanged無効, so between calls each box keeps a single subscription.
    ''' </summary>
    Private Sub CheckedChanged有効()
        AddHandler CheckBox13.CheckedChanged, AddressOf CheckBox13_CheckedChanged
        AddHandler CheckBox14.CheckedChanged, AddressOf CheckBox14_CheckedChanged
        AddHandler CheckBox15.CheckedChanged, AddressOf CheckBox15_CheckedChanged
        AddHandler CheckBox16.CheckedChanged, AddressOf CheckBox16_CheckedChanged
        AddHandler CheckBox17.CheckedChanged, AddressOf CheckBox17_CheckedChanged
        AddHandler CheckBox18.CheckedChanged, AddressOf CheckBox18_CheckedChanged
        AddHandler CheckBox19.CheckedChanged, AddressOf CheckBox19_CheckedChanged
        AddHandler CheckBox20.CheckedChanged, AddressOf CheckBox20_CheckedChanged
        AddHandler CheckBox21.CheckedChanged, AddressOf CheckBox21_CheckedChanged
        AddHandler CheckBox22.CheckedChanged, AddressOf CheckBox22_CheckedChanged
        AddHandler CheckBox23.CheckedChanged, AddressOf CheckBox23_CheckedChanged
        AddHandler CheckBox24.CheckedChanged, AddressOf CheckBox24_CheckedChanged
        AddHandler CheckBox25.CheckedChanged, AddressOf CheckBox25_CheckedChanged
        AddHandler CheckBox26.CheckedChanged, AddressOf CheckBox26_CheckedChanged
        AddHandler CheckBox27.CheckedChanged, AddressOf CheckBox27_CheckedChanged
        AddHandler CheckBox28.CheckedChanged, AddressOf CheckBox28_CheckedChanged
        AddHandler CheckBox29.CheckedChanged, AddressOf CheckBox29_CheckedChanged
        AddHandler CheckBox30.CheckedChanged, AddressOf CheckBox30_CheckedChanged
        AddHandler CheckBox31.CheckedChanged, AddressOf CheckBox31_CheckedChanged
        AddHandler CheckBox32.CheckedChanged, AddressOf CheckBox32_CheckedChanged
        AddHandler CheckBox33.CheckedChanged, AddressOf CheckBox33_CheckedChanged
        AddHandler CheckBox34.CheckedChanged, AddressOf CheckBox34_CheckedChanged
        AddHandler CheckBox35.CheckedChanged, AddressOf CheckBox35_CheckedChanged
        AddHandler CheckBox36.CheckedChanged, AddressOf CheckBox36_CheckedChanged
        AddHandler CheckBox37.CheckedChanged, AddressOf CheckBox37_CheckedChanged
        AddHandler CheckBox38.CheckedChanged, AddressOf CheckBox38_CheckedChanged
        AddHandler CheckBox39.CheckedChanged, AddressOf CheckBox39_CheckedChanged
        AddHandler CheckBox40.CheckedChanged, AddressOf CheckBox40_CheckedChanged
        AddHandler CheckBox41.CheckedChanged, AddressOf CheckBox41_CheckedChanged
        AddHandler CheckBox42.CheckedChanged, AddressOf CheckBox42_CheckedChanged
        AddHandler CheckBox43.CheckedChanged, AddressOf CheckBox43_CheckedChanged
        AddHandler CheckBox44.CheckedChanged, AddressOf CheckBox44_CheckedChanged
        AddHandler CheckBox45.CheckedChanged, AddressOf CheckBox45_CheckedChanged
        AddHandler CheckBox46.CheckedChanged, AddressOf CheckBox46_CheckedChanged
        AddHandler CheckBox47.CheckedChanged, AddressOf CheckBox47_CheckedChanged
        AddHandler CheckBox48.CheckedChanged, AddressOf CheckBox48_CheckedChanged
        AddHandler CheckBox49.CheckedChanged, AddressOf CheckBox49_CheckedChanged
        AddHandler CheckBox50.CheckedChanged, AddressOf CheckBox50_CheckedChanged
        AddHandler CheckBox51.CheckedChanged, AddressOf CheckBox51_CheckedChanged
        AddHandler CheckBox52.CheckedChanged, AddressOf CheckBox52_CheckedChanged

    End Sub
#End Region

End Class
