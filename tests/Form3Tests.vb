Imports System.IO

Public Class Form3Tests
    Inherits ProgramTest

    <Fact>
    Public Sub 起動すると主画面がコントロールとともに表示される()
        ' The form is already shown here, because the ProgramTest constructor calls Show before
        ' each test.
        Assert.True(主画面.Visible)
        Assert.Equal("レベルチェッカーデータ集計", 主画面.Text)
        Assert.NotNull(主画面.Icon)
        Assert.True(主画面.ButtonCSVread.Visible)
        Assert.Equal("CSVファイルの読み込み", 主画面.ButtonCSVread.Text)
        Assert.True(主画面.RadioButton1頁.Checked)
    End Sub

    <Fact>
    Public Sub 設定ファイルがなければ両方のフォルダで書き_キャンセルでは何も読まない()
        ' With no settings file and the folder dialog cancelled, both folder entries are still
        ' written with the Documents default, and nothing is read, shown or written.
        File.Delete(SettingsFile)
        Run(Sub() 主画面.ButtonCSVread.PerformClick(), sFolderButton:="Cancel")

        ' Built with backslashes and a trailing one, as the program stores it, rather than with
        ' Path.Combine.
        Dim sTelvato As String = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\telvato\"
        Dim mSettings = XDocument.Load(SettingsFile).Root
        Assert.Equal(sTelvato, mSettings.Element("LoadDir").Value)
        Assert.Equal(sTelvato, mSettings.Element("LoadDir測定場所").Value)
        Assert.Equal(0, 測定データ().Rows.Count)
        Assert.Empty(Messages)
        Assert.Empty(Sheets)
    End Sub

    <Fact>
    Public Sub 選んだフォルダをLoadDirに保存して読む()
        主画面.RadioButtonAll1頁.Checked = True
        Dim sFolder As String = CsvFolder(LCV3多チャンネル("2024/01/01 10:00", "UHF,13,60,30,1E-08"))
        読込(sFolder & "/./")

        ' The chosen path ends in a redundant "/./", and LoadDir is saved as the folder with one
        ' trailing separator.
        Assert.Equal(sFolder & "/", XDocument.Load(SettingsFile).Root.Element("LoadDir").Value)
        Assert.Equal(1, 測定データ().Rows.Count)
    End Sub

    <Fact>
    Public Sub 各機種の書式を最初の行で見分けて測定データに読む()
        ' Nine commas, so each logger row ends in nine empty columns after the station name, as
        ' its header does.
        Dim sロガー項目 As String = New String(","c, 9)
        Dim sFolder As String = CsvFolder(
            LCV3多チャンネル("2024/01/01 10:00", "UHF,27,61.5,32.1,1E-08", "BS,3,70.2,15.3,2E-08"),
            "データ名,画面ID,チャンネル,バンド名,周波数(MHz),放送局,測定時刻" & vbCrLf &
            "D2,単チャンネル測定 地上デジタル,C25,CATV,557.14,NHK,2024/01/01 10:05" & vbCrLf &
            "レベル(dBμV),MER(dB),BER(dB)" & vbCrLf & "62.0,30.5,0" & vbCrLf & "62.4,30.7,0",
            "保存時刻,放送種別,バンド/衛星,チャンネル,レベル,MER(C/N),BER,周波数(MHz),放送局名" & sロガー項目 & vbCrLf &
            "2024/01/01 11:00,地デジ,UHF,13,63.0,33.0,0,473.14,NHK" & sロガー項目 & vbCrLf & "中断,11:01" & vbCrLf &
            "2024/01/01 11:10,BS,BS,1,71.0,16.0,0,1049.48,BS朝日" & sロガー項目,
            "Date,Time,Band,Ch,Level,MER,BER,Pol,Note" & vbCrLf & "Time,12:00:00,UHF,14,58.0,29.0,1E-07,H," & vbCrLf &
            "Time,12:00:01,UHF" & vbCrLf & vbCrLf & "Time,12:10:00,N-SAT110,2,66.0,12.0,0,R,",
            "日付,2024/01/01" & vbCrLf & "時刻,13:00:00" & vbCrLf & "機種,LCT5" & vbCrLf & "測定者,A" & vbCrLf &
            "測定放送,一括測定(UHF)" & vbCrLf & "測定点,1" & vbCrLf & "備考," & vbCrLf & "" & vbCrLf &
            "チャンネル,周波数(MHz),LEVEL(dBuV),MER(dB),BER" & vbCrLf & "16,491.14,59.5,31.0,0" & vbCrLf &
            "測定放送,一括測定(BS)" & vbCrLf & "測定点,1" & vbCrLf &
            "チャンネル,周波数(MHz),LEVEL(dBuV),C/N(dB)" & vbCrLf & "5,1087.84,69.0,14.0",
            "No.,データ名,チャンネル" & vbCrLf & "1,D3,13",
            "メモ,LCV3" & vbCrLf & "UHF,13,60,30,0")
        ' Not a CSV file, so it adds no rows.
        File.WriteAllText(Path.Combine(sFolder, "0.jpg"), "")
        主画面.RadioButtonAll1頁.Checked = True
        読込(sFolder)

        ' Rows come back in ID order, so readings follow file order from 0.csv on.
        Dim s読込 As String() = 測定データ().Rows.Cast(Of DataRow).Select(
            Function(r) String.Join("|", Path.GetFileName(r("ファイル名")), r("バンド"), r("バンドsort"), r("周波数"), r("放送局名"),
                                    r("測定時刻"), r("チャンネル"), r("チャンネルsort"), r("レベル"), r("MER"), r("BER"))).ToArray()
        ' Ten rows from seven files: 5.csv and 6.csv match no known first line and add nothing,
        ' and the logger's interruption line and 3.csv's short and blank lines are skipped. Band
        ' sort runs UHF 2, CATV 3, BS 4, N-SAT110 6, and C25 sorts as 25. A file giving no
        ' frequency or station yields 0 and empty. 3.csv's time joins its first two fields.
        ' 4.csv's BS section has no BER column, so its C/N lands in neither MER nor BER.
        Assert.Equal({"0.csv|UHF|2|0||2024/01/01 10:00|27|27|61.5|32.1|1E-08",
                      "0.csv|BS|4|0||2024/01/01 10:00|3|3|70.2|15.3|2E-08",
                      "1.csv|CATV|3|557.14|NHK|2024/01/01 10:05|C25|25|62.0|30.5|0",
                      "1.csv|CATV|3|557.14|NHK|2024/01/01 10:05|C25|25|62.4|30.7|0",
                      "2.csv|UHF|2|473.14|NHK|2024/01/01 11:00|13|13|63.0|33.0|0",
                      "2.csv|BS|4|1049.48|BS朝日|2024/01/01 11:10|1|1|71.0|16.0|0",
                      "3.csv|UHF|2|0||Time 12:00:00|14|14|58.0|29.0|1E-07",
                      "3.csv|N-SAT110|6|0||Time 12:10:00|2|2|66.0|12.0|0",
                      "4.csv|UHF|2|491.14||2024/01/01 13:00:00|16|16|59.5|31.0|0",
                      "4.csv|BS|4|1087.84||2024/01/01 13:00:00|5|5|69.0||"}, s読込)
        ' The image beside a CSV file of the same name goes on that file's rows alone.
        Assert.Equal({"0.jpg", "0.jpg", ""}, 測定データ().Rows.Cast(Of DataRow).Take(3).Select(Function(r) Path.GetFileName(r("画像").ToString)))
    End Sub

    <Fact>
    Public Sub CSVファイルのないフォルダではそう伝える()
        読込(CsvFolder())
        ' An empty folder gives exactly one message and no workbook.
        Assert.Equal({"CSVファイルが見つかりませんでした。"}, Messages)
        Assert.Empty(Sheets)
    End Sub

    <Fact>
    Public Sub ページの上限を超えるバンドだけピッカーが開き_選ばなかったチャンネルと他のバンドを除く()
        ' UHF 13 to 26 is fourteen channels, BS 1 to 7 by two is four, 110°CS has two and VHF one.
        Dim sFolder As String = CsvFolder(LCV3多チャンネル("2024/01/01 10:00", Channels("UHF", 13, 26).Concat(Channels("BS", 1, 7, 2)).
                                                         Concat(Channels("110°CS", 2, 4, 2)).Concat({"VHF,1,50,20,0"}).ToArray()))
        Dim mOpened As New List(Of String)
        Dim bUHF上限 As Boolean
        読込(sFolder, Sub(mForm)
                          mOpened.Add(mForm.Name)
                          If mForm.Name = "FormUHFch" Then
                              ' Ticking twelve channels, 13 to 24, disables CheckBox25, which
                              ' marks twelve as UHF's limit; Pickers then re-ticks 13 and goes on.
                              Tick(mForm, String.Join(",", Enumerable.Range(13, 12)))
                              bUHF上限 = Not mForm.Controls("CheckBox25").Enabled
                          End If
                          Pickers("FormUHFch", "13", "FormBSch", "1,3,5")(mForm)
                      End Sub)

        Assert.Equal({"FormUHFch", "FormBSch"}, mOpened)
        Assert.True(bUHF上限)
        ' Kept are the twelve ticked UHF channels, BS 1, 3 and 5, and both 110°CS channels, whose
        ' band opened no picker; BS 7 and the VHF row are removed.
        Assert.Equal(Enumerable.Range(13, 12).Select(Function(i) "UHF " & i).Concat({"BS 1", "BS 3", "BS 5", "110°CS 2", "110°CS 4"}),
                     バンドとチャンネル())
    End Sub

    <Fact>
    Public Sub N_SAT110のチャンネル数でもCSピッカーが開き_その選択がN_SAT110に効く()
        ' Four N-SAT110 channels with no 110°CS rows still open FormCSch, while UHF's single
        ' channel opens none.
        Dim sFolder As String = CsvFolder(LCV3多チャンネル("2024/01/01 10:00", Channels("N-SAT110", 2, 8, 2).Concat({"UHF,13,60,30,0"}).ToArray()))
        Dim mOpened As New List(Of String)
        読込(sFolder, Sub(mForm)
                          mOpened.Add(mForm.Name)
                          Pickers("FormCSch", "2,6")(mForm)
                      End Sub)

        Assert.Equal({"FormCSch"}, mOpened)
        Assert.Equal({"N-SAT110 2", "N-SAT110 6", "UHF 13"}, バンドとチャンネル())
    End Sub

    <Fact>
    Public Sub 後のピッカーで戻ると前のピッカーが選んだままで開き直す()
        Dim sFolder As String = CsvFolder(LCV3多チャンネル("2024/01/01 10:00", Channels("UHF", 13, 26).Concat(Channels("BS", 1, 7, 2)).ToArray()))
        Dim mOpened As New List(Of String)
        読込(sFolder, Sub(mForm)
                          mOpened.Add(mForm.Name)
                          ' The first opening ticks UHF 13 and 20; the second, FormBSch, goes
                          ' back, so the third is UHF again with both still ticked, and the fourth
                          ' picks BS 7.
                          If mOpened.Count = 1 Then
                              Tick(mForm, "13,20")
                          End If
                          If mOpened.Count = 2 Then
                              CType(mForm.Controls("ButtonBack"), Button).PerformClick()
                          Else
                              Pickers("FormUHFch", "13", "FormBSch", "7")(mForm)
                          End If
                      End Sub)

        Assert.Equal({"FormUHFch", "FormBSch", "FormUHFch", "FormBSch"}, mOpened)
        Assert.Equal({"UHF 13", "UHF 20", "BS 7"}, バンドとチャンネル())
    End Sub

    <Fact>
    Public Sub フォルダを落とすとボタンと同じく読んで書く()
        主画面.RadioButtonAll1頁.Checked = True
        Dim mDrop As New DragEventArgs(New DataObject(DataFormats.FileDrop, {CsvFolder(LCV3多チャンネル("2024/01/01 10:00", "UHF,13,61.1,30.1,0"))}),
                                       0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy)
        ' The drop handler is private, so it is invoked through reflection with the folder path as
        ' FileDrop data.
        Run(Sub() GetType(WindowsApplication2.Form3).GetMethod("Form3_DragDrop", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).
                      Invoke(主画面, {主画面, mDrop}))

        ' Index 2 is the first reading, below the channel header row and the column titles.
        Assert.Equal("2024/01/01 10:00|0.csv|0||61.1|30.1|0", String.Join("|", Sheets("測定表")(2)))
    End Sub
End Class
