''' <summary>
''' Checks the sheets written from a read folder: each test reads CSV files through 読込, then
''' compares a saved sheet's rows joined by "|", the sheet names, the messages or the working table.
''' </summary>
Public Class ReportTests
    Inherits ProgramTest

    Private Function Rows(ByVal sSheet As String) As String()
        Return Sheets(sSheet).Select(Function(r) String.Join("|", r)).ToArray()
    End Function

    <Fact>
    Public Sub 三波を1ページは測定ごとの行とチャンネルごとの列を測定表に書く()
        読込(CsvFolder(LCV3多チャンネル("2024/01/01 10:00", "BS,3,70.1,15.1,2E-08", "UHF,27,62.1,31.1,0", "VHF,1,50,20,0", "UHF,13,61.1,30.1,1E-08"),
                       LCV3多チャンネル("2024/01/01 10:30", "UHF,13,61.2,30.2,0")))

        Assert.Equal({"測定表"}, Sheets.Keys)
        ' Each channel takes five columns under a header naming it, in the order UHF 13, UHF 27,
        ' BS 3 whatever the file order; VHF is left out and 1.csv's missing channels stay blank.
        Assert.Equal({"||UHF 13|||||UHF 27|||||BS 3||||",
                      "測定時刻|ファイル名|周波数|放送局名|レベル|MER|BER|周波数|放送局名|レベル|MER|BER|周波数|放送局名|レベル|MER|BER",
                      "2024/01/01 10:00|0.csv|0||61.1|30.1|1E-08|0||62.1|31.1|0|0||70.1|15.1|2E-08",
                      "2024/01/01 10:30|1.csv|0||61.2|30.2|0||||||||||"}, Rows("測定表"))
        Assert.Equal({"Excel.EXE は解放されました。"}, Messages)
    End Sub

    <Fact>
    Public Sub バンド別にシートは行のあるバンドごとにシートを作り_N_SAT110は110度CSに入る()
        主画面.RadioButton3頁.Checked = True
        読込(CsvFolder(LCV3多チャンネル("2024/01/01 10:00", "110°CS,4,65.1,12.1,0", "N-SAT110,2,64.1,11.1,0", "UHF,13,61.1,30.1,0", "CATV,C25,55,25,0")))

        ' CATV gets no sheet, and the 110°CS sheet puts N-SAT110 2 before 110°CS 4.
        Assert.Equal({"UHF", "110°CS"}, Sheets.Keys)
        Assert.Equal({"||UHF 13||||", "測定時刻|ファイル名|周波数|放送局名|レベル|MER|BER",
                      "2024/01/01 10:00|0.csv|0||61.1|30.1|0"}, Rows("UHF"))
        Assert.Equal("||N-SAT110 2|||||110°CS 4||||", Rows("110°CS")(0))
    End Sub

    <Fact>
    Public Sub すべてを1シートは全バンドを書き_レベルのみならチャンネルごとに1列()
        主画面.RadioButtonAll1頁.Checked = True
        主画面.Check端子電圧.Checked = True
        読込(CsvFolder(LCV3多チャンネル("2024/01/01 10:00", "UHF,13,61.1,30.1,0", "VHF,1,50.1,20.1,0")))

        ' With Check端子電圧 ticked, each channel has one level column, VHF before UHF.
        Assert.Equal({"||VHF 1|UHF 13", "測定時刻|ファイル名|レベル|レベル", "2024/01/01 10:00|0.csv|50.1|61.1"}, Rows("測定表"))
    End Sub

    <Fact>
    Public Sub ピッカーをキャンセルするとブックを作らずに止める()
        読込(CsvFolder(LCV3多チャンネル("2024/01/01 10:00", Channels("UHF", 13, 25))),
             Sub(mForm) CType(mForm.Controls("ButtonBack"), Button).PerformClick())

        ' Thirteen UHF channels open the picker; going back leaves no sheets, no messages and an
        ' empty 測定データ.
        Assert.Empty(Sheets)
        Assert.Empty(Messages)
        Assert.Equal(0, 測定データ().Rows.Count)
    End Sub
End Class
