Imports System.IO
Imports System.Reflection
Imports Mono.Data.Sqlite

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Answers the program's modal dialogs from a timer on the test's thread, which ticks while a
''' dialog runs its loop. Each message box's text is kept in Messages and the box is closed; the
''' folder dialog gets the button named sFolderButton, and the program's pickers are handed to
''' the answer given.
''' </summary>
Friend Class DialogAnswer
    Implements IDisposable
    Public ReadOnly Messages As New List(Of String)
    Private ReadOnly mTimer As New Timer With {.Interval = 100}

    Public Sub New(ByVal answer As Action(Of Form), ByVal sFolderButton As String)
        AddHandler mTimer.Tick,
            Sub()
                For Each mForm As Form In Application.OpenForms.Cast(Of Form).ToList()
                    If Not mForm.Modal OrElse Not mForm.Visible Then Continue For
                    If mForm.GetType.Name = "MessageBoxForm" Then
                        Messages.Add(CStr(mForm.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(mForm)))
                        mForm.Close()
                    ElseIf mForm.GetType.Name = "DialogForm" Then
                        ButtonOf(mForm, sFolderButton).PerformClick()
                    Else
                        answer(mForm)
                    End If
                Next
            End Sub
        mTimer.Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        mTimer.Dispose()
    End Sub
End Class

''' <summary>
''' Each test starts from a new main form, the default instance that the pickers read.
''' </summary>
Public MustInherit Class ProgramTest
    Implements IDisposable
    Protected ReadOnly Property 主画面 As WindowsApplication2.Form3 = WindowsApplication2.My.MyProject.Forms.Form3
    Protected Shared ReadOnly SettingsFile As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), "telvato", "レベルチェッカーのデータ集計設定.xml")
    ''' <summary>
    ''' The sheets that the Excel stand-in wrote in the last run, by name: rows of cells.
    ''' </summary>
    Protected ReadOnly Sheets As New Dictionary(Of String, String()())
    Protected Messages As List(Of String)

    Public Sub New()
        主画面.Show()
    End Sub

    ''' <summary>
    ''' Clicks the CSV button. The folder dialog opens at LoadDir, which is set to sFolder, and gets
    ''' OK; the pickers go to answer.
    ''' </summary>
    Protected Sub 読込(ByVal sFolder As String, Optional ByVal answer As Action(Of Form) = Nothing)
        Directory.CreateDirectory(Path.GetDirectoryName(SettingsFile))
        File.WriteAllText(SettingsFile, "<settings><LoadDir>" & sFolder & "</LoadDir><LoadDir測定場所 /></settings>")
        Run(Sub() 主画面.ButtonCSVread.PerformClick(), answer)
    End Sub

    ''' <summary>
    ''' Runs an action of the main form, answering its dialogs, and reads the sheets whose files the
    ''' Excel stand-in names on the console.
    ''' </summary>
    Protected Sub Run(ByVal action As Action, Optional ByVal answer As Action(Of Form) = Nothing, Optional ByVal sFolderButton As String = "OK")
        Dim mOut As TextWriter = Console.Out
        Dim mConsole As New StringWriter
        Console.SetOut(mConsole)
        Using mAnswer As New DialogAnswer(answer, sFolderButton)
            Try
                action()
            Finally
                Console.SetOut(mOut)
            End Try
            Messages = mAnswer.Messages
        End Using
        Sheets.Clear()
        For Each sFile As String In mConsole.ToString.Split({vbLf}, StringSplitOptions.RemoveEmptyEntries).Where(Function(s) s.EndsWith(".tsv"))
            Sheets.Add(Path.GetFileNameWithoutExtension(sFile).Split("_"c)(2),
                       File.ReadAllLines(sFile).Select(Function(s) s.Split(vbTab)).ToArray())
        Next
    End Sub

    ''' <summary>
    ''' 測定データ in the working database, in reading order.
    ''' </summary>
    Protected Shared Function 測定データ() As DataTable
        Dim mDT As New DataTable
        Using mConn As New SqliteConnection("Data Source=" & Path.Combine(Path.GetTempPath(), "作業用.accdb")),
              mAdapter As New SqliteDataAdapter("SELECT * FROM 測定データ ORDER BY ID", mConn)
            mAdapter.Fill(mDT)
        End Using
        Return mDT
    End Function

    ''' <summary>
    ''' "band channel" of each row of 測定データ, in reading order.
    ''' </summary>
    Protected Shared Function バンドとチャンネル() As IEnumerable(Of String)
        Return 測定データ().Rows.Cast(Of DataRow).Select(Function(r) $"{r("バンド")} {r("チャンネル")}")
    End Function

    ''' <summary>
    ''' A new folder holding the given CSV files, 0.csv, 1.csv ..., in Shift-JIS as the meters save
    ''' them, each written a minute after the one before.
    ''' </summary>
    Protected Shared Function CsvFolder(ByVal ParamArray contents() As String) As String
        Dim sFolder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(sFolder)
        For i As Integer = 0 To contents.Length - 1
            Dim sFile As String = Path.Combine(sFolder, i & ".csv")
            File.WriteAllText(sFile, contents(i), Text.Encoding.GetEncoding("Shift-JIS"))
            File.SetLastWriteTime(sFile, New Date(2024, 1, 1).AddMinutes(i))
        Next
        Return sFolder
    End Function

    ''' <summary>
    ''' An LCV3 multi-channel file; each reading is "band,channel,level,MER,BER".
    ''' </summary>
    Protected Shared Function LCV3多チャンネル(ByVal s測定時刻 As String, ByVal ParamArray readings() As String) As String
        Return "データ名,画面ID,チャンネル,バンド名,周波数(MHz),放送局,測定時刻" & vbCrLf &
               "D1,多チャンネル測定 VU・CATV レベルBERMERリスト,13,UHF,473.14,," & s測定時刻 & vbCrLf &
               "バンド名,チャンネルor周波数,レベル(dBμV),MER(dB),BER(dB)" & vbCrLf & String.Join(vbCrLf, readings)
    End Function

    ''' <summary>
    ''' Readings of channels from first to last of a band, level 60.
    ''' </summary>
    Protected Shared Function Channels(ByVal sBand As String, ByVal first As Integer, ByVal last As Integer, Optional ByVal stepBy As Integer = 1) As String()
        Return Enumerable.Range(0, (last - first) \ stepBy + 1).Select(Function(i) sBand & "," & (first + i * stepBy) & ",60,30,1E-08").ToArray()
    End Function

    ''' <summary>
    ''' Ticks the channels listed for each picker, given as form name then channels such as "1,3",
    ''' and clicks the picker's ButtonNext.
    ''' </summary>
    Protected Shared Function Pickers(ByVal ParamArray nameAndTicks() As String) As Action(Of Form)
        Return Sub(mForm)
                   Tick(mForm, nameAndTicks(Array.IndexOf(nameAndTicks, mForm.Name) + 1))
                   CType(mForm.Controls("ButtonNext"), Button).PerformClick()
               End Sub
    End Function

    Protected Shared Sub Tick(ByVal mForm As Form, ByVal sChannels As String)
        For Each sCh As String In sChannels.Split(","c)
            CType(mForm.Controls("CheckBox" & sCh), CheckBox).Checked = True
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        WindowsApplication2.My.MyProject.Forms.Form3 = Nothing
    End Sub
End Class

Friend Module Helpers
    Public Function ButtonOf(ByVal mControl As Control, ByVal sText As String) As Button
        For Each mChild As Control In mControl.Controls
            If TypeOf mChild Is Button AndAlso mChild.Text = sText Then Return mChild
            Dim mButton As Button = ButtonOf(mChild, sText)
            If mButton IsNot Nothing Then Return mButton
        Next
        Return Nothing
    End Function
End Module
