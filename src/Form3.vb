' Collects measurement CSV exports from a folder into a temporary Access database and turns the
' readings into an Excel workbook. A run starts from the folder button or a folder drop. DB初期化
' recreates and opens the database, and FileSearch lists the CSV files and pairs same-named other
' files with them as images. CSVFileRead then recognises each file's header layout and inserts one
' 測定データ row per reading, DB精査 may let the user drop channels through picker forms, and ExcelMake
' writes the sheets. Every database step shares the single oConn connection, which stays open from
' DB初期化 until the handler that started the run closes it. Excel objects sit in fields only while a
' workbook is built and are released through MRComObject before ProcessCheck looks for leftover
' Excel processes.
Imports System.IO
Imports Excel = Microsoft.Office.Interop.Excel
Public Class Form3
    ''' <summary>
    ''' Points at a working copy in the user's temp folder, which DB初期化 replaces with the template
    ''' beside the executable at the start of each run. It is opened by DB初期化 and closed by the
    ''' handler that started the run, or by DB精査 when the user cancels a picker.
    ''' </summary>
    Dim oConn As New System.Data.OleDb.OleDbConnection("Provider=Microsoft.ACE.OLEDB.12.0; Data Source=" & System.IO.Path.GetTempPath & "\作業用.accdb")
    Dim daCSV As New System.Data.OleDb.OleDbDataAdapter("SELECT * FROM CSVファイルリスト", _
                                               Me.oConn)
    ''' <summary>
    ''' Keys of the form band_channel, for example UHF_13, each added at most once while reading
    ''' files with the データ名/画面ID header; the values are left empty.
    ''' </summary>
    Dim mバンド As New Scripting.Dictionary
    ''' <summary>
    ''' Number of item columns in each channel block of a sheet. ExcelSheetSet indexes its five item
    ''' names with it, so it must not exceed five.
    ''' </summary>
    Dim i項目数 As Integer = 5
    Private Property sAddress As Object

    Declare Auto Function SendMessage Lib "user32.dll" (ByVal hWnd As System.Runtime.InteropServices.HandleRef, ByVal msg As Integer, ByVal wParam As IntPtr, ByVal lParam As IntPtr) As IntPtr
    ''' <summary>
    ''' WM_SETREDRAW lets BeginControlUpdate and EndControlUpdate switch a control's repainting off
    ''' and back on; wParam 0 stops it and 1 resumes it.
    ''' </summary>
    Const WM_SETREDRAW As Integer = 11

    ''' <summary>
    ''' Excel objects live in these fields only while ExcelMake runs; MRComObject releases each and
    ''' sets the field back to Nothing.
    ''' </summary>
    Dim xlApp As Excel.Application
    Dim xlBooks As Excel.Workbooks
    Dim xlBook As Excel.Workbook
    Dim xlSheets As Excel.Sheets
    Dim xlSheet測定表, xlSheet測定画面 As Excel.Worksheet

    Dim xlPictures As Excel.Pictures
    Dim xlPicture As Excel.Picture

    ''' <summary>
    ''' Stops the control from repainting until EndControlUpdate is called on the same control, so
    ''' the two calls must be paired or the control stays frozen. Reading control.Handle creates the
    ''' window handle if it does not exist yet.
    ''' </summary>
    Public Shared Sub BeginControlUpdate(ByVal control As Windows.Forms.Control)
        Dim handleRef As New System.Runtime.InteropServices.HandleRef(control, control.Handle)
        SendMessage(handleRef, Form3.WM_SETREDRAW, IntPtr.Zero, IntPtr.Zero)
    End Sub
    Public Shared Sub EndControlUpdate(ByVal control As Windows.Forms.Control)
        Dim handleRef As New System.Runtime.InteropServices.HandleRef(control, control.Handle)
        SendMessage(handleRef, Form3.WM_SETREDRAW, New IntPtr(1), IntPtr.Zero)
        ' Repainting was suppressed, so the control is invalidated to draw whatever changed in the
        ' meantime.
        control.Invalidate()
    End Sub

    ''' <summary>
    ''' Starts a run from the button. DB初期化 goes first so the connection is open for everything
    ''' below, and each way out of this handler after the dialog closes the connection again.
    ''' </summary>
    Private Sub ButtonCSVread_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCSVread.Click
        Dim mFolder As New FolderBrowserDialog

        DB初期化()
        ' Any failure here, including a missing LoadDir element, rewrites the whole settings file
        ' with both folders set to the telvato folder under Documents. The dialog then keeps its
        ' default start folder.
        Try
            Dim mDocXml As New Xml.XmlDocument
            mDocXml.Load(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & _
                                    "\telvato\レベルチェッカーのデータ集計設定.xml")
            Dim rootElem As Xml.XmlElement = mDocXml.DocumentElement
            Dim nodeOld As Xml.XmlNode = rootElem.SelectSingleNode("LoadDir")
            mFolder.RootFolder = Environment.SpecialFolder.Desktop
            ' The dialog opens on the folder saved by the last run that chose one.
            mFolder.SelectedPath = nodeOld.InnerText
        Catch ex As Exception
            ' The catch rebuilds the settings file from scratch. Its folder is created first when
            ' missing, because the writer cannot create a file in a folder that does not exist.
            If Directory.Exists(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\telvato") = False Then
                Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\telvato")
            End If
            Dim xw As Xml.XmlWriter
            xw = Xml.XmlWriter.Create(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\telvato\レベルチェッカーのデータ集計設定.xml")
            ' The new file gets a settings root with LoadDir and LoadDir測定場所 children, each
            ' holding the Documents folder path with a trailing separator. The newline whitespace
            ' puts one element on each line.
            xw.WriteStartDocument()
            xw.WriteWhitespace(Environment.NewLine)
            xw.WriteStartElement("settings")
            xw.WriteWhitespace(Environment.NewLine)
            xw.WriteStartElement("LoadDir")
            xw.WriteValue(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\telvato\")
            xw.WriteEndElement()
            xw.WriteWhitespace(Environment.NewLine)
            xw.WriteStartElement("LoadDir測定場所")
            xw.WriteValue(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\telvato\")
            xw.WriteEndElement()
            xw.WriteWhitespace(Environment.NewLine)
            xw.WriteEndElement()
            ' Close flushes the document to disk, which the reload after the dialog relies on.
            xw.Close()
        End Try

        mFolder.ShowNewFolderButton = False
        mFolder.Description = "CSVデータの格納されているフォルダーを指定してください。"
        Dim mLoadDir As String
        ' Only an OK result continues the run.
        If mFolder.ShowDialog() = Windows.Forms.DialogResult.OK Then
            mLoadDir = mFolder.SelectedPath

            ' The settings file is read again, whether the try block loaded it or the catch just
            ' wrote it, and only LoadDir is changed; LoadDir測定場所 is saved back as it was.
            Dim mDocXml As New Xml.XmlDocument
            mDocXml.Load(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & _
                                    "\telvato\レベルチェッカーのデータ集計設定.xml")
            Dim rootElem As Xml.XmlElement = mDocXml.DocumentElement
            Dim nodeOld As Xml.XmlNode = rootElem.SelectSingleNode("LoadDir")
            ' GetFullPath normalises the chosen path before it is stored for the next run.
            nodeOld.InnerText = System.IO.Path.GetFullPath(mLoadDir)
            mDocXml.Save(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & _
                        "\telvato\レベルチェッカーのデータ集計設定.xml")

        Else
            ' Cancelling closes the connection DB初期化 opened and leaves the database empty, as
            ' DB初期化 made it.
            Me.oConn.Close()
            Exit Sub
        End If
        mFolder.Dispose()
        ' The waiting label is hidden here; File処理 sets its own text and shows it again.
        Me.Label待機.Visible = False
        File処理(mLoadDir)
        Me.oConn.Close()
    End Sub
    ''' <summary>
    ''' Runs one collection pass over a folder. It lists the files, reads each CSV into 測定データ in the
    ''' chosen order, then builds the workbook for the selected layout. It uses the already open
    ''' oConn and leaves it open for the caller to close.
    ''' </summary>
    Private Sub File処理(myfolder As String)
        Dim dbcmd As New System.Data.OleDb.OleDbCommand
        Dim mDS As New DataTable
        Me.Label待機.Text = "CSVファイルを検索しています。"
        Me.Label待機.Visible = True
        ' Refresh paints the label before the file search blocks the UI thread, and DoEvents
        ' afterwards lets pending window messages through.
        Me.Refresh()
        FileSearch(myfolder)
        System.Windows.Forms.Application.DoEvents()
        dbcmd.Connection = oConn
        Dim mSt As Integer

        ' The sort radio buttons decide the order in which files are read, and so the order in
        ' which their rows are inserted.
        If Me.RadioButton測定時刻.Checked = True Then
            dbcmd.CommandText = "SELECT * FROM CSVファイルリスト ORDER BY 更新日"
        End If
        If Me.RadioButtonファイル名.Checked = True Then
            dbcmd.CommandText = "SELECT * FROM CSVファイルリスト ORDER BY ファイル名"
        End If
        Using dbApt As New System.Data.OleDb.OleDbDataAdapter
            dbApt.SelectCommand = dbcmd
            dbApt.Fill(mDS)
        End Using
        ' With no listed CSV file the run ends here, before any file is opened.
        If mDS.Rows.Count = 0 Then
            MsgBox("CSVファイルが見つかりませんでした。", , "ファイルサーチ結果")
            Exit Sub
        Else
            mSt = 0
            Me.Label待機.Text = "データファイルを読込中、しばらくお待ちください。"
            Me.Label待機.Visible = True
            Me.ProgressBar1.Maximum = mDS.Rows.Count
            Me.ProgressBar1.Value = mSt
            Me.ProgressBar1.Visible = True
            Me.Refresh()
            ' The bar's value is the number of files finished before the current one; for 4 files
            ' it steps 0, 1, 2, 3.
            For i As Integer = 0 To mDS.Rows.Count - 1
                Me.ProgressBar1.Value = mSt
                ' A row with no paired image passes an empty string, which becomes the 画像 value of
                ' every reading inserted from that file.
                If mDS.Rows(i)("画像").ToString = "" Then
                    CSVFileRead(mDS.Rows(i)("ファイル名").ToString, "")
                Else
                    CSVFileRead(mDS.Rows(i)("ファイル名").ToString, mDS.Rows(i)("画像").ToString)
                End If
                mSt = mSt + 1
            Next
            Me.ProgressBar1.Visible = False
            Me.Label待機.Visible = False

            ' Files can be skipped or add no rows, for example one with an unknown header or a
            ' screen type that inserts nothing, so readings are counted before any layout step.
            dbcmd.CommandText = "SELECT COUNT(*) FROM 測定データ"
            If dbcmd.ExecuteScalar = 0 Then
                MsgBox("集計可能なデータがありませんでした。", , "集計結果")
                Exit Sub
            End If

            ' Only the two paged layouts trim channels to fit; the all-on-one-sheet layout keeps
            ' every band and channel read.
            If Me.RadioButton1頁.Checked = True Or Me.RadioButton3頁.Checked = True Then
                ' On False, DB精査 has already closed and rebuilt the database, so the run just
                ' stops without a workbook.
                If DB精査() = False Then Exit Sub
            End If

            If Me.RadioButton1頁.Checked = True Then
                ExcelMake1頁()
            ElseIf Me.RadioButton3頁.Checked = True Then
                ExcelMake3波()
            ElseIf Me.RadioButtonAll1頁.Checked = True Then
                ExcelMakeALL1頁()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Adds every .csv file in a folder to CSVファイルリスト with its last write time, then links other
    ''' files of the same base name to those rows. The extension test ignores case, so .CSV counts
    ''' too. With the subfolder box ticked, subfolders are searched first, depth first, so their
    ''' files are listed before the parent folder's.
    ''' </summary>
    Private Sub FileSearch(MyFolder As String)

        Dim MyFile As String
        Dim myRows As Integer
        Dim dbcmd As New System.Data.OleDb.OleDbCommand

        dbcmd.Connection = Me.oConn

        If Me.CheckSubFoder.Checked = True Then
            ' Each level of the recursion builds its own command on the shared connection.
            For Each mFullPath As String In Directory.GetDirectories(MyFolder)
                FileSearch(mFullPath)
            Next
        End If
        'CSVファイルの検索
        For Each MyFile In Directory.GetFiles(MyFolder)
            If Path.GetExtension(MyFile).ToLower = ".csv" Then
                ' OLE DB binds ? placeholders by position, so the parameters are added in column
                ' order, file name then update time. They are cleared first because the command is
                ' reused for each file.
                dbcmd.CommandText = "INSERT INTO CSVファイルリスト(ファイル名,更新日) VALUES(?,?)"
                dbcmd.Parameters.Clear()
                dbcmd.Parameters.AddWithValue("?", MyFile)
                dbcmd.Parameters.Add("?", System.Data.OleDb.OleDbType.Date).Value = File.GetLastWriteTime(MyFile)
                myRows = dbcmd.ExecuteNonQuery
                ' A single-row INSERT reports 1 affected row; any other count is shown in a
                ' message box, but the search goes on.
                If myRows <> 1 Then
                    MsgBox("DB書き込み失敗", , "エラー")
                End If
            End If
        Next

        '画像ファイルの検索
        For Each MyFile In Directory.GetFiles(MyFolder)
            ' Every other extension is tried as a picture for its CSV namesake. Example: for
            ' C:\d\a.jpg the pattern is C:\d\a.%, which matches C:\d\a.csv.
            If Path.GetExtension(MyFile).ToLower <> ".csv" Then
                ' The image goes to the one CSV file of the same name in this folder. Through OLE DB,
                ' LIKE takes the ANSI wildcard %.
                SetParameters(dbcmd, Path.ChangeExtension(MyFile, "%"))
                dbcmd.CommandText = "SELECT COUNT(*) FROM CSVファイルリスト WHERE ファイル名 LIKE ?"
                myRows = dbcmd.ExecuteScalar
                ' Only a single match is updated; with no match, or with more than one CSV row
                ' matching, the file is passed over. A later file with the same base name replaces
                ' the path stored by an earlier one.
                If myRows = 1 Then
                    dbcmd.CommandText = "UPDATE CSVファイルリスト SET 画像 = ? WHERE ファイル名 LIKE ?"
                    ' The image path comes first to fill the SET placeholder, and the pattern
                    ' second for WHERE.
                    SetParameters(dbcmd, MyFile, Path.ChangeExtension(MyFile, "%"))
                    myRows = dbcmd.ExecuteNonQuery
                    If myRows <> 1 Then
                        MsgBox("DB更新に失敗しました。", , "エラー")
                    End If
                End If
            End If
        Next

    End Sub

    ''' <summary>
    ''' Reads one CSV file, identifies its layout from the first two header fields and inserts one
    ''' 測定データ row per reading. The layouts are a データ名/画面ID header (saved screens), a 保存時刻/放送種別
    ''' header (logged rows of 18 fields), a Date/Time header (rows starting with Time, of 9 fields)
    ''' and a 日付 header with a date in its second field (tables in sections). Any other header,
    ''' including No./データ名, leaves the layout name empty and inserts nothing.
    ''' </summary>
    Private Sub CSVFileRead(MyFile As String, s画像 As String)
        Dim fi As IO.FileInfo
        Dim dbcmd As System.Data.OleDb.OleDbCommand
        Dim sr As StreamReader
        Dim myRows As Integer
        Dim mArray() As String
        Dim sLine As String
        Dim sBand As String = ""
        Dim sCh As String
        Dim s周波数, s放送局 As String
        Dim s測定時刻 As String = ""
        Dim gyo測定方法 As String
        Dim gyoバンド, gyoチャンネル, gyoレベル, gyoMER, gyoBER, gyo測定時刻, gyo周波数, gyo放送局 As Integer
        Dim 測定機種 As String

        ' Files are decoded as Shift-JIS.
        sr = New StreamReader(MyFile, System.Text.Encoding.GetEncoding("Shift-JIS"))
        dbcmd = New System.Data.OleDb.OleDbCommand
        dbcmd.Connection = Me.oConn
        fi = New FileInfo(MyFile)
        ' An empty file is closed and skipped before any line is read.
        If fi.Length = 0 Then
            sr.Close()
            Exit Sub
        End If
        sLine = sr.ReadLine.ToString
        ' A first line with no comma, or with a comma as its first character, is not a header this
        ' method reads, so the file is closed and skipped.
        If sLine.IndexOf(",") > 0 Then
            mArray = Split(sLine, ",")
        Else
            sr.Close()
            Exit Sub
        End If
        ' The header's column positions are looked up once here; the first data line, read further
        ' down, carries the values for these columns.
        If mArray(0) = "データ名" And mArray(1) = "画面ID" Then
            '掴数シリーズ
            測定機種 = "LCV3"
            gyoチャンネル = GetCol(mArray, "チャンネル")
            gyoバンド = GetCol(mArray, "バンド名")
            gyo周波数 = GetCol(mArray, "周波数(MHz)")
            gyo放送局 = GetCol(mArray, "放送局")
            gyo測定時刻 = GetCol(mArray, "測定時刻")
        ElseIf mArray(0) = "保存時刻" And mArray(1) = "放送種別" Then
            'logger
            測定機種 = "LCV3データロガー"
            ' Logged files take every value from each row, so all eight columns are located from
            ' this header.
            gyo測定時刻 = GetCol(mArray, "保存時刻")
            gyoバンド = GetCol(mArray, "バンド/衛星")
            gyoチャンネル = GetCol(mArray, "チャンネル")
            gyoレベル = GetCol(mArray, "レベル")
            gyoMER = GetCol(mArray, "MER(C/N)")
            gyoBER = GetCol(mArray, "BER")
            gyo周波数 = GetCol(mArray, "周波数(MHz)")
            gyo放送局 = GetCol(mArray, "放送局名")
        ElseIf mArray(0) = "Date" And mArray(1) = "Time" Then
            '3000シリーズ
            測定機種 = "LCV2"
            ' The Date column index also gives the time: the insert for this layout joins this
            ' field and the next one with a space.
            gyo測定時刻 = GetCol(mArray, "Date")
            gyoバンド = GetCol(mArray, "Band")
            gyoチャンネル = GetCol(mArray, "Ch")
            gyoレベル = GetCol(mArray, "Level")
            gyoMER = GetCol(mArray, "MER")
            gyoBER = GetCol(mArray, "BER")
        ElseIf mArray(0) = "No." And mArray(1) = "データ名" Then
            '3000SG　※未対応
            測定機種 = ""
        ElseIf mArray(0) = "日付" And IsDate(mArray(1)) Then
            '5500シリーズ
            測定機種 = "LCT5"
            ' In the 日付 layout the first lines are key,value pairs. The date comes from this line,
            ' the time from the next, and the band from the fifth line, with its 一括測定( wrapper
            ' stripped; for example 一括測定(UHF) becomes UHF. A line without a comma leaves mArray
            ' holding the previous line's fields.
            s測定時刻 = mArray(1)
            sLine = sr.ReadLine.ToString
            If sLine.IndexOf(",") > 0 Then
                mArray = Split(sLine, ",")
            End If
            s測定時刻 = s測定時刻 & " " & mArray(1)
            sLine = sr.ReadLine.ToString
            If sLine.IndexOf(",") > 0 Then
                mArray = Split(sLine, ",")
            End If
            sLine = sr.ReadLine.ToString
            If sLine.IndexOf(",") > 0 Then
                mArray = Split(sLine, ",")
            End If
            sLine = sr.ReadLine.ToString
            If sLine.IndexOf(",") > 0 Then
                mArray = Split(sLine, ",")
            End If
            sBand = Replace(Replace(mArray(1), "一括測定(", ""), ")", "")
            sLine = sr.ReadLine.ToString
            If sLine.IndexOf(",") > 0 Then
                mArray = Split(sLine, ",")
            End If
            sLine = sr.ReadLine.ToString
            If sLine.IndexOf(",") > 0 Then
                mArray = Split(sLine, ",")
            End If
            ' This eighth line is read and dropped; the first table's column header is the next
            ' line, read further down for this layout.
            sLine = sr.ReadLine.ToString

        Else
            測定機種 = ""
        End If

        ' Each branch keeps reading from where header detection stopped; an empty layout name
        ' matches no case, so nothing is inserted.
        Select Case 測定機種
            Case "LCV3"
                ' The first data line: its second field names the saved screen, which decides how
                ' the remaining lines are read.
                mArray = Split(sr.ReadLine.ToString, ",")
                Select Case mArray(1)
                    Case "多チャンネル測定 VU・CATV レベルBERMERリスト", "多チャンネル測定 BS・CS (V/L偏波) 棒グラフ", _
                         "多チャンネル測定 BS・CS (V/L偏波) レベル・BER・MERリスト", "多チャンネル測定 BS・CS (H/R偏波) 棒グラフ", _
                         "多チャンネル測定 BS・CS (H/R偏波) レベル・BER・MERリスト", "多チャンネル測定 VU・CATV 棒グラフ"
                        gyo測定方法 = "多チャンネル測定"
                    Case "単チャンネル測定 地上デジタル", "単チャンネル測定 BS・110°CS", _
                         "単チャンネル測定 スカパー！プレミアム", "単チャンネル測定 ワンセグ", _
                         "単チャンネル測定 VU・CATV", "単チャンネル測定 その他衛星", "単チャンネル測定 マルチメディア放送"
                        gyo測定方法 = "単チャンネル測定"
                    Case "アンテナ方向調整 地上デジタル", "アンテナ方向調整 BS・110°CS", _
                         "アンテナ方向調整 スカパー！プレミアム"
                        gyo測定方法 = "アンテナ方向調整"
                    Case "単チャンネル測定 VU・CATV コンスタレーション", "単チャンネル測定 VU・CATV スペクトラム測定", _
                         "単チャンネル測定 VU・CATV 遅延プロファイル", "単チャンネル測定 LTE dBuV"
                        ' These screens, and any screen not listed, leave the method name empty
                        ' and insert no rows.
                        gyo測定方法 = ""
                    Case Else
                        Debug.Print(mArray(1))
                        gyo測定方法 = ""
                End Select
                ' Band, channel, frequency, station and time are taken from this first line and
                ' used by the single-channel branch; the multi-channel branch reads band and
                ' channel from each row instead.
                sCh = mArray(gyoチャンネル).Trim
                sBand = mArray(gyoバンド).Trim
                ' Exists guards Add, which raises on a duplicate key in a Scripting.Dictionary.
                If Me.mバンド.Exists(sBand & "_" & sCh) = False Then
                    Me.mバンド.Add(sBand & "_" & sCh, "")
                End If
                s周波数 = mArray(gyo周波数).Trim
                s放送局 = mArray(gyo放送局).Trim
                s測定時刻 = mArray(gyo測定時刻).Trim
                Select Case gyo測定方法
                    Case "多チャンネル測定"
                        ' A second header row follows with its own column names, so the positions
                        ' are looked up again. Every line after it, up to end of file, is one
                        ' channel reading.
                        mArray = Split(sr.ReadLine.ToString, ",")
                        gyoバンド = GetCol(mArray, "バンド名")
                        gyoチャンネル = GetCol(mArray, "チャンネルor周波数")
                        gyoレベル = GetCol(mArray, "レベル(dBμV)")
                        gyoMER = GetCol(mArray, "MER(dB)")
                        gyoBER = GetCol(mArray, "BER(dB)")
                        Do Until sr.EndOfStream
                            mArray = Split(sr.ReadLine.ToString, ",")
                            ' バンドsort and チャンネルsort are computed here and written into the SQL as
                            ' numbers, 周波数 is fixed at 0 and 放送局名 at an empty string. The
                            ' parameters fill the eight placeholders in order: file, band, time,
                            ' channel, level, MER, BER, image.
                            dbcmd.CommandText = "INSERT INTO 測定データ(ファイル名,バンド,バンドsort,周波数,放送局名,測定時刻,チャンネル,チャンネルsort,レベル,MER,BER,画像) VALUES(?,?," & Getバンド(mArray(gyoバンド).Trim) & _
                                        ",0,'',?,?," & _
                                        Getチャンネル(mArray(gyoチャンネル).Trim) & ",?,?,?,?)"
                            SetParameters(dbcmd, MyFile, mArray(gyoバンド).Trim, s測定時刻, _
                                        mArray(gyoチャンネル).Trim, _
                                        mArray(gyoレベル).Trim, _
                                        mArray(gyoMER).Trim, _
                                        mArray(gyoBER).Trim, _
                                        s画像)
                            myRows = dbcmd.ExecuteNonQuery
                        Loop
                    Case "単チャンネル測定"
                        mArray = Split(sr.ReadLine.ToString, ",")
                        gyoレベル = GetCol(mArray, "レベル(dBμV)")
                        gyoMER = GetCol(mArray, "MER(dB)")
                        gyoBER = GetCol(mArray, "BER(dB)")
                        Do Until sr.EndOfStream
                            mArray = Split(sr.ReadLine.ToString, ",")
                            ' Each following line repeats the band, channel, frequency, station
                            ' and time of the first data line with its own level, MER and BER. Ten
                            ' placeholders: file, band, frequency, station, time, channel, level,
                            ' MER, BER, image.
                            dbcmd.CommandText = "INSERT INTO 測定データ(ファイル名,バンド,バンドsort,周波数,放送局名,測定時刻,チャンネル,チャンネルsort,レベル,MER,BER,画像) VALUES(?,?," & _
                                        Getバンド(sBand) & ",?,?,?,?," & Getチャンネル(sCh) & ",?,?,?,?)"
                            SetParameters(dbcmd, MyFile, sBand, s周波数, s放送局, _
                                        s測定時刻, sCh, _
                                        mArray(gyoレベル).Trim, _
                                        mArray(gyoMER).Trim, _
                                        mArray(gyoBER).Trim, _
                                        s画像)
                            myRows = dbcmd.ExecuteNonQuery
                        Loop
                    ' Antenna adjustment screens are recognised but add no rows.
                    Case "アンテナ方向調整"

                End Select

            Case "LCV3データロガー"
                ' Only lines that split into exactly 18 fields are stored as readings; every other
                ' line is skipped.
                Do Until sr.EndOfStream
                    sLine = sr.ReadLine.ToString
                    mArray = Split(sLine, ",")
                    If UBound(mArray) = 17 Then
                        'データロガーデータをDBに追加（移植）
                        dbcmd.CommandText = "INSERT INTO 測定データ(ファイル名,バンド,バンドsort,周波数,放送局名,測定時刻,チャンネル,チャンネルsort,レベル,MER,BER,画像) VALUES(?,?," & _
                                    Getバンド(mArray(gyoバンド).Trim) & ",?,?,?,?," & _
                                    Getチャンネル(mArray(gyoチャンネル).Trim) & ",?,?,?,?)"
                        ' Frequency, station and time are passed untrimmed, while band and channel
                        ' are trimmed; the order follows the ten placeholders.
                        SetParameters(dbcmd, MyFile, mArray(gyoバンド).Trim, mArray(gyo周波数), _
                                    mArray(gyo放送局), mArray(gyo測定時刻), _
                                    mArray(gyoチャンネル).Trim, _
                                    mArray(gyoレベル).Trim, _
                                    mArray(gyoMER).Trim, _
                                    mArray(gyoBER).Trim, _
                                    s画像)
                        myRows = dbcmd.ExecuteNonQuery
                    End If
                Loop
            Case "LCV2"

                Do Until sr.EndOfStream
                    sLine = sr.ReadLine.ToString
                    ' Readings are lines that start with Time and split into exactly 9 fields;
                    ' everything else in the file is passed over.
                    If sLine.StartsWith("Time") Then
                        mArray = Split(sLine, ",")
                        If UBound(mArray) = 8 Then
                            'データロガーデータをDBに追加（移植）
                            dbcmd.CommandText = "INSERT INTO 測定データ(ファイル名,バンド,バンドsort,周波数,放送局名,測定時刻,チャンネル,チャンネルsort,レベル,MER,BER,画像) VALUES(?,?," & _
                                        Getバンド(mArray(gyoバンド).Trim) & ",0,'',?,?," & _
                                        Getチャンネル(mArray(gyoチャンネル).Trim) & ",?,?,?,?)"
                            ' 測定時刻 joins the field at the Date column and the one after it with a
                            ' space; eight placeholders follow in the same order as the
                            ' multi-channel insert.
                            SetParameters(dbcmd, MyFile, mArray(gyoバンド).Trim, _
                                        mArray(gyo測定時刻).Trim & " " & mArray(gyo測定時刻 + 1).Trim, mArray(gyoチャンネル).Trim, _
                                        mArray(gyoレベル).Trim, _
                                        mArray(gyoMER).Trim, _
                                        mArray(gyoBER).Trim, _
                                        s画像)
                            myRows = dbcmd.ExecuteNonQuery
                        End If
                    End If
                Loop

            Case "LCT5"
                '5500を読む
                sLine = sr.ReadLine.ToString
                ' The line after the eight opening lines is the first table's column header, and
                ' LCT5_SetCol takes the column positions from it.
                If sLine.IndexOf(",") > 0 Then
                    mArray = Split(sLine, ",")
                End If
                Call LCT5_SetCol(mArray, gyoチャンネル, gyo周波数, gyoレベル, gyoMER, gyoBER)
                ' Each line with a comma is either the start of a section, whose first field is
                ' 測定放送, or a reading in the current section.
                Do Until sr.EndOfStream
                    sLine = sr.ReadLine.ToString
                    If sLine.IndexOf(",") > 0 Then
                        mArray = Split(sLine, ",")
                        ' A new section brings a new band and a new column header. The band comes
                        ' from this line's second field, the next line is skipped, and the header
                        ' is the line after it, or the one after that when it has no comma.
                        ' Example: 測定放送,一括測定(BS) sets the band to BS.
                        If mArray(0) = "測定放送" Then
                            sBand = Replace(Replace(mArray(1), "一括測定(", ""), ")", "")
                            sLine = sr.ReadLine.ToString
                            If sLine.IndexOf(",") > 0 Then
                                mArray = Split(sLine, ",")
                            End If
                            sLine = sr.ReadLine.ToString
                            If sLine.IndexOf(",") <= 0 Then
                                sLine = sr.ReadLine.ToString
                            End If
                            If sLine.IndexOf(",") > 0 Then
                                mArray = Split(sLine, ",")
                            End If
                            Call LCT5_SetCol(mArray, gyoチャンネル, gyo周波数, gyoレベル, gyoMER, gyoBER)
                            ' Reads the section's first reading, so it reaches the insert below in
                            ' this same pass.
                            sLine = sr.ReadLine.ToString
                            If sLine.IndexOf(",") > 0 Then
                                mArray = Split(sLine, ",")
                            End If
                        End If

                        ' Lines in a table whose header has no チャンネル column insert nothing.
                        If gyoチャンネル >= 0 Then
                            ' Tables without a BER column get a shorter insert that leaves MER and
                            ' BER out.
                            If gyoBER >= 0 Then
                                ' Nine placeholders: file, band, frequency, time, channel, level,
                                ' MER, BER, image. 放送局名 is fixed empty, and every row gets the
                                ' date and time from the file's opening lines.
                                dbcmd.CommandText = "INSERT INTO 測定データ(ファイル名,バンド,バンドsort,周波数,放送局名,測定時刻,チャンネル,チャンネルsort,レベル,MER,BER,画像) VALUES(?,?," & _
                                            Getバンド(sBand.Trim) & ",?,'',?,?," & _
                                            Getチャンネル(mArray(gyoチャンネル).Trim) & ",?,?,?,?)"
                                SetParameters(dbcmd, MyFile, sBand, mArray(gyo周波数), _
                                            s測定時刻, _
                                            mArray(gyoチャンネル).Trim, _
                                            mArray(gyoレベル).Trim, _
                                            mArray(gyoMER).Trim, _
                                            mArray(gyoBER).Trim, _
                                            s画像)
                            Else
                                ' Seven placeholders: file, band, frequency, time, channel, level,
                                ' image.
                                dbcmd.CommandText = "INSERT INTO 測定データ(ファイル名,バンド,バンドsort,周波数,放送局名,測定時刻,チャンネル,チャンネルsort,レベル,画像) VALUES(?,?," & _
                                            Getバンド(sBand.Trim) & ",?,'',?,?," & _
                                            Getチャンネル(mArray(gyoチャンネル).Trim) & ",?,?)"
                                SetParameters(dbcmd, MyFile, sBand, mArray(gyo周波数), _
                                            s測定時刻, _
                                            mArray(gyoチャンネル).Trim, _
                                            mArray(gyoレベル).Trim, _
                                            s画像)
                            End If
                            myRows = dbcmd.ExecuteNonQuery

                        End If

                    End If
                Loop
        End Select

        ' Parameters left from the last insert are cleared, so none are sent with the statement
        ' below, which has no placeholders. It runs for every file that passed the header check,
        ' whatever its layout and even when the file added no rows.
        dbcmd.Parameters.Clear()
        dbcmd.CommandText = "ALTER TABLE 測定データ ALTER COLUMN バンドsort int"
        myRows = dbcmd.ExecuteNonQuery

        sr.Close()

    End Sub

    ''' <summary>
    ''' Returns the zero-based position of the first field equal to sKey, or -1. After a loop that
    ''' finds nothing, i is one past UBound, which the check below turns into -1. Example:
    ''' {Date,Time,Band} with Band gives 2, and with Ch gives -1.
    ''' </summary>
    Private Function GetCol(sData() As String, sKey As String) As Integer
        Dim i As Integer
        For i = 0 To UBound(sData)
            If sData(i) = sKey Then
                Exit For
            End If
        Next
        ' On an empty array UBound is -1, the loop never runs and i stays 0, which is still past
        ' UBound, so -1 is returned.
        If i > UBound(sData) Then
            i = -1
        End If
        GetCol = i
    End Function

    ''' <summary>
    ''' Replaces all parameters of dbcmd with the given values in order. OLE DB binds ? placeholders
    ''' by position, so the order must follow the placeholders in the SQL text. AddWithValue infers
    ''' each parameter's type from its value.
    ''' </summary>
    Private Sub SetParameters(ByVal dbcmd As System.Data.OleDb.OleDbCommand, ByVal ParamArray values() As Object)
        dbcmd.Parameters.Clear()
        For Each value As Object In values
            dbcmd.Parameters.AddWithValue("?", value)
        Next
    End Sub

    ''' <summary>
    ''' Callers get column indices, or -1 for a missing header. A file without MER(dB) falls back
    ''' to C/N(dB) for the MER column.
    ''' </summary>
    Private Sub LCT5_SetCol(sdata() As String, ByRef gyoチャンネル As Integer, ByRef gyo周波数 As Integer, _
                       ByRef gyoレベル As Integer, ByRef gyoMER As Integer, ByRef gyoBER As Integer)

        gyoチャンネル = GetCol(sdata, "チャンネル")
        gyo周波数 = GetCol(sdata, "周波数(MHz)")
        gyoレベル = GetCol(sdata, "LEVEL(dBuV)")
        gyoMER = GetCol(sdata, "MER(dB)")
        If gyoMER < 0 Then
            gyoMER = GetCol(sdata, "C/N(dB)")
        End If
        gyoBER = GetCol(sdata, "BER")
    End Sub

    ''' <summary>
    ''' Replaces the working database with a fresh copy of the template in the program folder, opens
    ''' oConn on it and empties both tables. Callers close the connection first, since the file is
    ''' deleted and the connection opened again. A failure while opening or clearing is shown in a
    ''' message box and otherwise ignored.
    ''' </summary>
    Private Sub DB初期化()
        Dim dbcmd As New System.Data.OleDb.OleDbCommand
        If System.IO.File.Exists(System.IO.Path.GetTempPath & "\作業用.accdb") Then
            System.IO.File.Delete(System.IO.Path.GetTempPath & "\作業用.accdb")
        End If
        System.IO.File.Copy(Windows.Forms.Application.StartupPath & "\作業用.accdb", System.IO.Path.GetTempPath & "\作業用.accdb")
        Try
            Me.oConn.Open()

            dbcmd.Connection = Me.oConn
            dbcmd.CommandText = "DELETE * FROM CSVファイルリスト"
            dbcmd.ExecuteNonQuery()
            dbcmd.CommandText = "DELETE * FROM 測定データ"
            dbcmd.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Builds a three-character flag string with one digit per band (UHF, BS, CS). A digit is 1
    ''' when that band has more distinct channels than fit on a page in the chosen layout. Example:
    ''' in the 1-page layout, 15 UHF, 2 BS and 5 110°CS channels give "101", so only the UHF and CS
    ''' pickers are shown. Bands flagged 0 keep all their channels. Returns False when the user
    ''' cancels on the first picker.
    ''' </summary>
    Private Function DB精査() As Boolean
        Dim iUHF頁毎チャンネル数, iBS頁毎チャンネル数, iCS頁毎チャンネル数 As Integer
        Dim sSelected As String
        '1画面に表示するチャンネル数
        If RadioButton1頁.Checked = True Then
            ' A band is offered for trimming only when its distinct channels exceed these counts.
            ' Example: in the per-band layout, 20 UHF channels exceed 18, so the UHF picker is
            ' shown.
            iUHF頁毎チャンネル数 = 12
            iBS頁毎チャンネル数 = 3
            iCS頁毎チャンネル数 = 3
        ElseIf RadioButton3頁.Checked = True Then
            iUHF頁毎チャンネル数 = 18
            iBS頁毎チャンネル数 = 18
            iCS頁毎チャンネル数 = 18
        End If


        If DBチャンネル数check("UHF") > iUHF頁毎チャンネル数 Then
            sSelected = "1"
        Else
            sSelected = "0"
        End If
        If DBチャンネル数check("BS") > iBS頁毎チャンネル数 Then
            sSelected = sSelected & "1"
        Else
            sSelected = sSelected & "0"
        End If
        If DBチャンネル数check("110°CS") > iCS頁毎チャンネル数 Then
            sSelected = sSelected & "1"
        Else
            ' N-SAT110 channels decide the CS flag only when 110°CS alone does not exceed the
            ' limit; the two counts are never added together.
            If DBチャンネル数check("N-SAT110") > iCS頁毎チャンネル数 Then
                sSelected = sSelected & "1"
            Else
                sSelected = sSelected & "0"
            End If
        End If

        ' Each case shows only the pickers of flagged bands, in UHF, BS, CS order. A 戻る tag on a
        ' later picker shows the previous one again, and since ShowDialog does not dispose the
        ' form, its check boxes keep their state.
        Select Case sSelected
            Case "100"
                ' Next is labelled 完了 on whichever picker comes last and 次へ before it; a first
                ' picker other than UHF gets キャンセル on its back button.
                FormUHFch.ButtonNext.Text = "完了"
                FormUHFch.ShowDialog()
                ' A 戻る tag from the first form shown cancels the run. The connection is closed
                ' first, then DB初期化 replaces the database, emptying all collected readings, and
                ' False tells File処理 to make no workbook.
                If FormUHFch.Tag = "戻る" Then
                    Me.oConn.Close()
                    Call DB初期化()
                    Return False
                End If
            Case "110"
                FormUHFch.ButtonNext.Text = "次へ"
                FormBSch.ButtonBack.Text = "戻る"
                FormBSch.ButtonNext.Text = "完了"
L1:
                FormUHFch.ShowDialog()
                If FormUHFch.Tag = "戻る" Then
                    Me.oConn.Close()
                    Call DB初期化()
                    Return False
                End If
                FormBSch.ShowDialog()
                If FormBSch.Tag = "戻る" Then
                    GoTo L1
                End If

            ' All three bands: back from CS returns to BS, back from BS returns to UHF, and back
            ' from UHF cancels the run.
            Case "111"
                FormUHFch.ButtonNext.Text = "次へ"
                FormBSch.ButtonBack.Text = "戻る"
                FormBSch.ButtonNext.Text = "次へ"
                FormCSch.ButtonBack.Text = "戻る"
L3:
                FormUHFch.ShowDialog()
                If FormUHFch.Tag = "戻る" Then
                    Me.oConn.Close()
                    Call DB初期化()
                    Return False
                End If
L4:
                FormBSch.ShowDialog()
                If FormBSch.Tag = "戻る" Then
                    GoTo L3
                End If
                FormCSch.ShowDialog()
                If FormCSch.Tag = "戻る" Then
                    GoTo L4
                End If

            Case "010"
                FormBSch.ButtonBack.Text = "キャンセル"
                FormBSch.ButtonNext.Text = "完了"
                FormBSch.ShowDialog()
                If FormBSch.Tag = "戻る" Then
                    Me.oConn.Close()
                    Call DB初期化()
                    Return False
                End If
            Case "011"
                FormBSch.ButtonBack.Text = "キャンセル"
                FormBSch.ButtonNext.Text = "次へ"
                FormCSch.ButtonBack.Text = "戻る"
L6:
                FormBSch.ShowDialog()
                If FormBSch.Tag = "戻る" Then
                    Me.oConn.Close()
                    Call DB初期化()
                    Return False
                End If
                FormCSch.ShowDialog()
                If FormCSch.Tag = "戻る" Then
                    GoTo L6
                End If
            Case "001"
                FormCSch.ButtonBack.Text = "キャンセル"
                '最終画面に最初から
                FormCSch.ShowDialog()
                If FormCSch.Tag = "戻る" Then
                    Me.oConn.Close()
                    Call DB初期化()
                    Return False
                End If
            Case "101"
                FormUHFch.ButtonNext.Text = "次へ"
                FormCSch.ButtonBack.Text = "戻る"
                ' The Do loop does with a test what the other cases do with labels: back on CS
                ' shows UHF again, and back on UHF cancels.
                Do
                    FormUHFch.ShowDialog()
                    If FormUHFch.Tag = "戻る" Then
                        Me.oConn.Close()
                        Call DB初期化()
                        Return False
                    End If
                    FormCSch.ShowDialog()
                Loop While FormCSch.Tag = "戻る"
        End Select
        ' A flagged band keeps only the channels whose box is ticked: each unticked box deletes
        ' that band's rows for its channel. Example: unticking CheckBox20 on the UHF picker
        ' removes every UHF channel 20 reading. Unflagged bands keep all their channels.
        If sSelected(0) = "1" Then
            With FormUHFch
                If .CheckBox13.Checked = False Then
                    DBchDelete("バンド = 'UHF' AND チャンネル = '13'")
                End If
                If .CheckBox14.Checked = False Then
                    DBchDelete("バンド = 'UHF' AND チャンネル = '14'")
                End If
                If .CheckBox15.Checked = False Then
                    DBchDelete("バンド = 'UHF' AND チャンネル = '15'")
                End If
                If .CheckBox16.Checked = False Then
                    DBchDelete("バンド = 'UHF' AND チャンネル = '16'")
                End If
                If .CheckBox17.Checked = False Then
                    DBchDelete("バンド = 'UHF' AND チャンネル = '17'")
                End If
                If .CheckBox18.Checked = False Then
                    DBchDelete("バンド = 'UHF' AND チャンネル = '18'")
                End If
                If .CheckBox19.Checked = False Then
                    DBchDelete("バンド = 'UHF' AND チャンネル = '19'")
                End If
                If .CheckBox20.Checked = False Then
                    DBchDelete("バンド = 'UHF' AND チャンネル = '20'")
                End If
                If .CheckBox21.Checked = False Then
                    DBchDelete("バンド = 'UHF' AND チャンネル = '21'")
                End If
                If .CheckBox22.Checked = False Then
                    DBchDelete("バンド = 'UHF' AND チャンネル = '22'")
                End If
                If .CheckBox23.Checked = False Then
                    DBchDelete("バンド = 'UHF' AND チャンネル = '23'")
                End If
                If .CheckBox24.Checked = False Then
                    DBchDelete("バンド = 'UHF' AND チャンネル = '24'")
                End If
                If .CheckBox25.Checked = False Then
                    DBchDelete("バンド = 'UHF' AND チャンネル = '25'")
                End If
                If .CheckBox26.Checked = False Then
                    DBchDelete("バンド = 'UHF' AND チャンネル = '26'")
                End If
                If .CheckBox27.Checked = False Then
                    DBchDelete("バンド = 'UHF' AND チャンネル = '27'")
                End If
                If .CheckBox28.Checked = False Then
                    DBchDelete("バンド = 'UHF' AND チャンネル = '28'")
                End If
                If .CheckBox29.Checked = False Then
                    DBchDelete("バンド = 'UHF' AND チャンネル = '29'")
                End If
                If .CheckBox30.Checked = False Then
                    DBchDelete("バンド = 'UHF' AND チャンネル = '30'")
                End If
                If .CheckBox31.Checked = False Then
                    DBchDelete("バンド = 'UHF' AND チャンネル = '31'")
                End If
                If .CheckBox32.Checked = False Then
                    DBchDelete("バンド = 'UHF' AND チャンネル = '32'")
                End If
                If .CheckBox33.Checked = False Then
                    DBchDelete("バンド = 'UHF' AND チャンネル = '33'")
                End If
                If .CheckBox34.Checked = False Then
                    DBchDelete("バンド = 'UHF' AND チャンネル = '34'")
                End If
                If .CheckBox35.Checked = False Then
                    DBchDelete("バンド = 'UHF' AND チャンネル = '35'")
                End If
                If .CheckBox36.Checked = False Then
                    DBchDelete("バンド = 'UHF' AND チャンネル = '36'")
                End If
                If .CheckBox37.Checked = False Then
                    DBchDelete("バンド = 'UHF' AND チャンネル = '37'")
                End If
                If .CheckBox38.Checked = False Then
                    DBchDelete("バンド = 'UHF' AND チャンネル = '38'")
                End If
                If .CheckBox39.Checked = False Then
                    DBchDelete("バンド = 'UHF' AND チャンネル = '39'")
                End If
                If .CheckBox40.Checked = False Then
                    DBchDelete("バンド = 'UHF' AND チャンネル = '40'")
                End If
                If .CheckBox41.Checked = False Then
                    DBchDelete("バンド = 'UHF' AND チャンネル = '41'")
                End If
                If .CheckBox42.Checked = False Then
                    DBchDelete("バンド = 'UHF' AND チャンネル = '42'")
                End If
                If .CheckBox43.Checked = False Then
                    DBchDelete("バンド = 'UHF' AND チャンネル = '43'")
                End If
                If .CheckBox44.Checked = False Then
                    DBchDelete("バンド = 'UHF' AND チャンネル = '44'")
                End If
                If .CheckBox45.Checked = False Then
                    DBchDelete("バンド = 'UHF' AND チャンネル = '45'")
                End If
                If .CheckBox46.Checked = False Then
                    DBchDelete("バンド = 'UHF' AND チャンネル = '46'")
                End If
                If .CheckBox47.Checked = False Then
                    DBchDelete("バンド = 'UHF' AND チャンネル = '47'")
                End If
                If .CheckBox48.Checked = False Then
                    DBchDelete("バンド = 'UHF' AND チャンネル = '48'")
                End If
                If .CheckBox49.Checked = False Then
                    DBchDelete("バンド = 'UHF' AND チャンネル = '49'")
                End If
                If .CheckBox50.Checked = False Then
                    DBchDelete("バンド = 'UHF' AND チャンネル = '50'")
                End If
                If .CheckBox51.Checked = False Then
                    DBchDelete("バンド = 'UHF' AND チャンネル = '51'")
                End If
                If .CheckBox52.Checked = False Then
                    DBchDelete("バンド = 'UHF' AND チャンネル = '52'")
                End If
            End With
        End If
        ' The BS picker has a box for each odd channel from 1 to 23, matched as text against
        ' チャンネル.
        If sSelected(1) = "1" Then
            With FormBSch
                If .CheckBox1.Checked = False Then
                    DBchDelete("バンド = 'BS' AND チャンネル = '1'")
                End If
                If .CheckBox3.Checked = False Then
                    DBchDelete("バンド = 'BS' AND チャンネル = '3'")
                End If
                If .CheckBox5.Checked = False Then
                    DBchDelete("バンド = 'BS' AND チャンネル = '5'")
                End If
                If .CheckBox7.Checked = False Then
                    DBchDelete("バンド = 'BS' AND チャンネル = '7'")
                End If
                If .CheckBox9.Checked = False Then
                    DBchDelete("バンド = 'BS' AND チャンネル = '9'")
                End If
                If .CheckBox11.Checked = False Then
                    DBchDelete("バンド = 'BS' AND チャンネル = '11'")
                End If
                If .CheckBox13.Checked = False Then
                    DBchDelete("バンド = 'BS' AND チャンネル = '13'")
                End If
                If .CheckBox15.Checked = False Then
                    DBchDelete("バンド = 'BS' AND チャンネル = '15'")
                End If
                If .CheckBox17.Checked = False Then
                    DBchDelete("バンド = 'BS' AND チャンネル = '17'")
                End If
                If .CheckBox19.Checked = False Then
                    DBchDelete("バンド = 'BS' AND チャンネル = '19'")
                End If
                If .CheckBox21.Checked = False Then
                    DBchDelete("バンド = 'BS' AND チャンネル = '21'")
                End If
                If .CheckBox23.Checked = False Then
                    DBchDelete("バンド = 'BS' AND チャンネル = '23'")
                End If
            End With
        End If
        ' The CS picker has a box for each even channel from 2 to 26. The same ticks are applied
        ' to 110°CS rows here and to N-SAT110 rows in the next block.
        If sSelected(2) = "1" Then
            With FormCSch
                If .CheckBox2.Checked = False Then
                    'DBチャンネル削除この中に放り込んでおけば、向こうに作る必要なし
                    DBchDelete("バンド = '110°CS' AND チャンネル = '2'")
                End If
                If .CheckBox4.Checked = False Then
                    DBchDelete("バンド = '110°CS' AND チャンネル = '4'")
                End If
                If .CheckBox6.Checked = False Then
                    DBchDelete("バンド = '110°CS' AND チャンネル = '6'")
                End If
                If .CheckBox8.Checked = False Then
                    DBchDelete("バンド = '110°CS' AND チャンネル = '8'")
                End If
                If .CheckBox10.Checked = False Then
                    DBchDelete("バンド = '110°CS' AND チャンネル = '10'")
                End If
                If .CheckBox12.Checked = False Then
                    DBchDelete("バンド = '110°CS' AND チャンネル = '12'")
                End If
                If .CheckBox14.Checked = False Then
                    DBchDelete("バンド = '110°CS' AND チャンネル = '14'")
                End If
                If .CheckBox16.Checked = False Then
                    DBchDelete("バンド = '110°CS' AND チャンネル = '16'")
                End If
                If .CheckBox18.Checked = False Then
                    DBchDelete("バンド = '110°CS' AND チャンネル = '18'")
                End If
                If .CheckBox20.Checked = False Then
                    DBchDelete("バンド = '110°CS' AND チャンネル = '20'")
                End If
                If .CheckBox22.Checked = False Then
                    DBchDelete("バンド = '110°CS' AND チャンネル = '22'")
                End If
                If .CheckBox24.Checked = False Then
                    DBchDelete("バンド = '110°CS' AND チャンネル = '24'")
                End If
                If .CheckBox26.Checked = False Then
                    DBchDelete("バンド = '110°CS' AND チャンネル = '26'")
                End If
            End With
        End If
        ' Same ticks, matched against rows stored under the N-SAT110 name.
        If sSelected(2) = "1" Then
            With FormCSch
                If .CheckBox2.Checked = False Then
                    'DBチャンネル削除この中に放り込んでおけば、向こうに作る必要なし
                    DBchDelete("バンド = 'N-SAT110' AND チャンネル = '2'")
                End If
                If .CheckBox4.Checked = False Then
                    DBchDelete("バンド = 'N-SAT110' AND チャンネル = '4'")
                End If
                If .CheckBox6.Checked = False Then
                    DBchDelete("バンド = 'N-SAT110' AND チャンネル = '6'")
                End If
                If .CheckBox8.Checked = False Then
                    DBchDelete("バンド = 'N-SAT110' AND チャンネル = '8'")
                End If
                If .CheckBox10.Checked = False Then
                    DBchDelete("バンド = 'N-SAT110' AND チャンネル = '10'")
                End If
                If .CheckBox12.Checked = False Then
                    DBchDelete("バンド = 'N-SAT110' AND チャンネル = '12'")
                End If
                If .CheckBox14.Checked = False Then
                    DBchDelete("バンド = 'N-SAT110' AND チャンネル = '14'")
                End If
                If .CheckBox16.Checked = False Then
                    DBchDelete("バンド = 'N-SAT110' AND チャンネル = '16'")
                End If
                If .CheckBox18.Checked = False Then
                    DBchDelete("バンド = 'N-SAT110' AND チャンネル = '18'")
                End If
                If .CheckBox20.Checked = False Then
                    DBchDelete("バンド = 'N-SAT110' AND チャンネル = '20'")
                End If
                If .CheckBox22.Checked = False Then
                    DBchDelete("バンド = 'N-SAT110' AND チャンネル = '22'")
                End If
                If .CheckBox24.Checked = False Then
                    DBchDelete("バンド = 'N-SAT110' AND チャンネル = '24'")
                End If
                If .CheckBox26.Checked = False Then
                    DBchDelete("バンド = 'N-SAT110' AND チャンネル = '26'")
                End If
            End With
        End If
        ' The pickers are read only above, so they are disposed once every deletion is done.
        FormUHFch.Dispose()
        FormBSch.Dispose()
        FormCSch.Dispose()
        ' Rows of every band other than these four are dropped, so the paged layouts show only
        ' UHF, BS and CS readings.
        DBchDelete("NOT (バンド = 'UHF' OR バンド = 'BS' OR バンド = '110°CS' OR バンド = 'N-SAT110')")
        Return True
    End Function
    ''' <summary>
    ''' Deletes the 測定データ rows that match a WHERE clause appended as text; the calls shown pass
    ''' fixed conditions. Errors are shown in a message box and go no further.
    ''' </summary>
    Private Sub DBchDelete(s条件 As String)
        Dim dbcmd As System.Data.OleDb.OleDbCommand
        dbcmd = New System.Data.OleDb.OleDbCommand
        Try
            dbcmd.Connection = Me.oConn
            dbcmd.CommandText = "DELETE * FROM 測定データ WHERE " & s条件

            dbcmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Counts a band's distinct channels, not its rows: the query returns one row per channel
    ''' group, and the method returns how many groups there are. Example: three files each with UHF
    ''' 13 and 14 give six rows but a result of 2.
    ''' </summary>
    Private Function DBチャンネル数check(sバンド As String) As Integer
        Dim mDT As New DataTable
        Using dbcomm As New System.Data.OleDb.OleDbCommand
            dbcomm.Connection = Me.oConn
            dbcomm.CommandText = "SELECT COUNT(*) as カウント , チャンネル FROM 測定データ WHERE バンド = ? GROUP BY チャンネル"
            dbcomm.Parameters.AddWithValue("?", sバンド)
            Using dbApt As New System.Data.OleDb.OleDbDataAdapter
                dbApt.SelectCommand = dbcomm
                dbApt.Fill(mDT)
            End Using
            Return mDT.Rows.Count
        End Using


    End Function

    ''' <summary>
    ''' 3波を1ページ: one sheet, 測定表, with the channels that DB精査 left.
    ''' </summary>
    Private Sub ExcelMake1頁()
        ExcelMake("測定表")
    End Sub

    ''' <summary>
    ''' バンド別にシート: a sheet for each of UHF, BS and 110°CS that has rows.
    ''' </summary>
    Private Sub ExcelMake3波()
        ExcelMake("UHF", "BS", "110°CS")
    End Sub

    ''' <summary>
    ''' すべてを1シート: one sheet, 測定表, with every band read.
    ''' </summary>
    Private Sub ExcelMakeALL1頁()
        ExcelMake("測定表")
    End Sub

    ''' <summary>
    ''' Makes a workbook with a sheet for each name that has rows in 測定データ, and shows it. 測定表
    ''' takes every row. A band name takes that band's rows, and 110°CS takes N-SAT110's too, as the
    ''' CS picker does. With no row at all, no workbook is made.
    ''' </summary>
    Private Sub ExcelMake(ByVal ParamArray sシート名() As String)
        Dim mシート As New List(Of String)
        Dim mデータ As New List(Of DataTable)
        For Each sシート As String In sシート名
            Dim mDT As New DataTable
            Using dbcomm As New System.Data.OleDb.OleDbCommand
                dbcomm.Connection = Me.oConn
                dbcomm.CommandText = "SELECT * FROM 測定データ ORDER BY ID"
                ' A band sheet asks for rows under two band names; for every name except 110°CS
                ' both parameters are the same name.
                If sシート <> "測定表" Then
                    dbcomm.CommandText = "SELECT * FROM 測定データ WHERE バンド = ? OR バンド = ? ORDER BY ID"
                    dbcomm.Parameters.AddWithValue("?", sシート)
                    dbcomm.Parameters.AddWithValue("?", If(sシート = "110°CS", "N-SAT110", sシート))
                End If
                Using dbApt As New System.Data.OleDb.OleDbDataAdapter
                    dbApt.SelectCommand = dbcomm
                    dbApt.Fill(mDT)
                End Using
            End Using
            ' Names with no rows get no sheet, so mシート and mデータ stay parallel lists whose indexes
            ' match.
            If mDT.Rows.Count > 0 Then
                mシート.Add(sシート)
                mデータ.Add(mDT)
            End If
        Next
        If mシート.Count = 0 Then
            MsgBox("集計可能なデータがありませんでした。", , "集計結果")
            Exit Sub
        End If

        Me.Label待機.Text = "Excelファイル作成中。しばらくお待ちください。"
        Me.Label待機.Visible = True
        Me.Refresh()
        xlApp = New Excel.Application
        ' Setting SheetsInNewWorkbook before Add makes the new workbook start with exactly one
        ' sheet per name, so sheets 1 to n can be renamed in order.
        xlApp.SheetsInNewWorkbook = mシート.Count
        xlBooks = xlApp.Workbooks
        xlBook = xlBooks.Add
        xlSheets = xlBook.Worksheets
        For i As Integer = 0 To mシート.Count - 1
            ' Excel sheet indexes start at 1, list indexes at 0.
            xlSheet測定表 = xlSheets(i + 1)
            xlSheet測定表.Name = mシート(i)
            ExcelSheetSet(xlSheet測定表, mデータ(i))
            ' Each sheet is released as soon as it is filled, and the field goes back to Nothing.
            MRComObject(xlSheet測定表)
        Next
        Me.Label待機.Visible = False
        ' Excel is made visible before the references are released, leaving the finished workbook
        ' on screen.
        xlApp.Visible = True
        ' Release runs from the innermost object out: sheets, workbook, workbook collection,
        ' application.
        MRComObject(xlSheets)
        MRComObject(xlBook)
        MRComObject(xlBooks)
        MRComObject(xlApp)
        ProcessCheck()
    End Sub

    ''' <summary>
    ''' Writes rows of 測定データ to one sheet. Row 1 heads each channel's block with band and channel,
    ''' row 2 names the items. From row 3 each measurement, a distinct ファイル名 and 測定時刻 in
    ''' reading order, has a row with its 測定時刻 and file name in columns 1 and 2. The blocks
    ''' follow from column 3, channels in バンドsort then チャンネルsort order, i項目数 columns each, or
    ''' レベル alone when Check端子電圧 is ticked.
    ''' </summary>
    Private Sub ExcelSheetSet(ByVal XlSheet As Excel.Worksheet, ByVal mDT As DataTable)
        Dim s項目() As String = {"周波数", "放送局名", "レベル", "MER", "BER"}
        Dim i列数 As Integer = i項目数
        If Me.Check端子電圧.Checked = True Then
            s項目 = {"レベル"}
            i列数 = 1
        End If
        Dim m列 As New Dictionary(Of String, Integer)
        Dim m行 As New Dictionary(Of String, Integer)
        ExcelValueSet(XlSheet, "2,1", "測定時刻")
        ExcelValueSet(XlSheet, "2,2", "ファイル名")
        ' The DataView sorts by バンドsort, then チャンネルsort, and ToTable with True keeps one row for
        ' each distinct band and channel pair, in that order.
        Dim mCh As DataTable = New DataView(mDT, "", "バンドsort, チャンネルsort", DataViewRowState.CurrentRows).ToTable(True, "バンド", "チャンネル")
        For Each mRow As DataRow In mCh.Rows
            ' Blocks sit side by side. With five items the second channel starts at column 8 and
            ' the third at 13; with only レベル they are at 3, 4 and 5.
            Dim iCol As Integer = 3 + m列.Count * i列数
            m列.Add(mRow("バンド") & "_" & mRow("チャンネル"), iCol)
            ExcelValueSet(XlSheet, "1," & iCol, mRow("バンド") & " " & mRow("チャンネル"))
            For i As Integer = 0 To i列数 - 1
                ExcelValueSet(XlSheet, "2," & iCol + i, s項目(i))
            Next
        Next
        For Each mRow As DataRow In mDT.Rows
            ' A measurement is keyed by file name and time joined with a tab; later rows with the
            ' same key fill cells in the same sheet row.
            Dim s測定 As String = mRow("ファイル名") & vbTab & mRow("測定時刻")
            If m行.ContainsKey(s測定) = False Then
                ' Rows are numbered from 3 in first-seen order, below the two header rows.
                m行.Add(s測定, 3 + m行.Count)
                ExcelValueSet(XlSheet, m行(s測定) & ",1", mRow("測定時刻").ToString)
                ' Only the file name is shown, without its folder.
                ExcelValueSet(XlSheet, m行(s測定) & ",2", Path.GetFileName(mRow("ファイル名")))
            End If
            For i As Integer = 0 To i列数 - 1
                ' Each item goes to its channel block at offset i, and the s項目 names double as
                ' 測定データ column names. Example: MER for the second channel lands in column 8 + 3 =
                ' 11.
                ExcelValueSet(XlSheet, m行(s測定) & "," & m列(mRow("バンド") & "_" & mRow("チャンネル")) + i, mRow(s項目(i)).ToString)
            Next
        Next
    End Sub

    ''' <summary>
    ''' Writes one text value to a cell. Rng is either an A1-style reference or row,col numbers;
    ''' when it has no comma, or a comma as its first character, it is taken as an A1 reference.
    ''' Example: "3,8" writes row 3, column 8. Cells past column 256 are skipped without writing,
    ''' and each Range is released after its write.
    ''' </summary>
    Private Sub ExcelValueSet(ByVal XlSheet As Microsoft.Office.Interop.Excel._Worksheet, _
                            ByVal Rng As String, _
                            ByVal 値 As String)
        Dim 範囲 As Excel.Range
        If Rng.IndexOf(",") <= 0 Then
            範囲 = XlSheet.Range(Rng)
        Else
            Dim pos, colべた, rowべた As Integer
            pos = Rng.Length
            ' Val reads the leading number of each part, so "3,8" gives row 3 and column 8.
            rowべた = Val(Rng.Substring(0, Rng.IndexOf(","c)))
            colべた = Val(Rng.Substring(Rng.IndexOf(","c) + 1, pos - Rng.IndexOf(","c) - 1))
            If colべた > 256 Then
                Exit Sub
            End If
            範囲 = XlSheet.Cells(rowべた, colべた)
        End If
        範囲.Value = 値
        Call MRComObject(範囲)
    End Sub
    ''' <summary>
    ''' Waits briefly, then reports whether any process named Excel is still running. If one is and
    ''' the user agrees, it kills those whose main window title is empty.
    ''' </summary>
    Private Sub ProcessCheck()
        '目で見る方法
        System.Threading.Thread.Sleep(500)
        System.Windows.Forms.Application.DoEvents()
        If Process.GetProcessesByName("Excel").Length = 0 Then
            MessageBox.Show(Me, "Excel.EXE は解放されました。")
        ElseIf Process.GetProcessesByName("Excel").Length >= 1 Then
            Dim res As DialogResult = MessageBox.Show(Me, _
                                   "まだ Excel.EXE が起動しています。強制終了しますか？", _
                                   "確認", MessageBoxButtons.YesNo)
            If res = Windows.Forms.DialogResult.Yes Then
                Dim Procs() As Process = Process.GetProcessesByName("Excel")
                For Each myProc As Process In Procs
                    ' Compare returns 0, ignoring case, only for an empty title, so processes that
                    ' have a window title are left running.
                    If String.Compare(myProc.MainWindowTitle, "", True) = 0 Then
                        myProc.Kill()
                    End If
                Next
            End If
        End If

    End Sub

    ''' <summary>
    ''' Fully releases a COM wrapper and clears the caller's variable, which is why the parameter is
    ''' ByRef. Nothing and objects that are not COM wrappers are only cleared. Finally clears the
    ''' variable even when the release throws. After FinalReleaseComObject, any other variable that
    ''' holds the same wrapper can no longer use it.
    ''' </summary>
    Public Sub MRComObject(Of T As Class)(ByRef objCom As T, Optional force As Boolean = False)
        Try
            If Not objCom Is Nothing AndAlso System.Runtime.InteropServices.Marshal.IsComObject(objCom) Then
                System.Runtime.InteropServices.Marshal.FinalReleaseComObject(objCom)
            End If
        Finally
            objCom = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Maps a band name to its rank for バンドsort, the first key of the sheet column order. The
    ''' fifteen listed names rank 1 to 15, and any other name, including an empty one, ranks 100,
    ''' after them all.
    ''' </summary>
    Private Function Getバンド(sバンド As String) As Integer
        Select Case sバンド
            Case "VHF"
                Getバンド = 1
            Case "UHF"
                Getバンド = 2
            Case "CATV"
                Getバンド = 3
            Case "BS"
                Getバンド = 4
            Case "BSパススルー"
                Getバンド = 5
            Case "N-SAT110"
                Getバンド = 6
            Case "110°CS"
                Getバンド = 7
            Case "JCSAT-3A"
                Getバンド = 8
            Case "JCSAT-4B"
                Getバンド = 9
            Case "SKYPER"
                Getバンド = 10
            Case "SCC-B2"
                Getバンド = 11
            Case "SCC-C2"
                Getバンド = 12
            Case "JCSAT-1B"
                Getバンド = 13
            Case "JCSAT-2A"
                Getバンド = 14
            Case "SKPER-OPT"
                Getバンド = 15

            Case Else
                Getバンド = 100
        End Select
    End Function
    ''' <summary>
    ''' Gives the チャンネルsort key. A one-character channel from A to N maps to 1 to 14, a single digit
    ''' to its value, and any other single character to 100.
    ''' </summary>
    Private Function Getチャンネル(sチャンネル As String) As Integer
        '入力値がアルファベットの場合でも、アルファベットと数字の順に並び替えるための関数
        '変換
        If sチャンネル.Length = 1 Then

            Select Case sチャンネル
                Case "A"
                    Getチャンネル = 1
                Case "B"
                    Getチャンネル = 2
                Case "C"
                    Getチャンネル = 3
                Case "D"
                    Getチャンネル = 4
                Case "E"
                    Getチャンネル = 5
                Case "F"
                    Getチャンネル = 6
                Case "G"
                    Getチャンネル = 7
                Case "H"
                    Getチャンネル = 8
                Case "I"
                    Getチャンネル = 9
                Case "J"
                    Getチャンネル = 10
                Case "K"
                    Getチャンネル = 11
                Case "L"
                    Getチャンネル = 12
                Case "M"
                    Getチャンネル = 13
                Case "N"
                    Getチャンネル = 14
                Case Else
                    If IsNumeric(sチャンネル) Then
                        Getチャンネル = CInt(sチャンネル)
                    Else
                        Getチャンネル = 100
                    End If
            End Select
        Else
            ' Longer names lose every J, C, D, H and P before conversion, so C13 gives 13, and 13
            ' stays 13.
            Getチャンネル = CInt(sチャンネル.Replace("J", "").Replace("C", "").Replace("D", "").Replace("H", "").Replace("P", ""))
        End If
    End Function

    ' D&D
    Private Sub Form3_DragDrop(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles Me.DragDrop
        ' A folder dropped on the form runs the same pass as the button, without the dialog and
        ' without saving the folder to the settings file. Only the first dropped path is used.
        Dim mDir As String
        Dim files As Object = e.Data.GetData(DataFormats.FileDrop)
        mDir = files(0)
        DB初期化()
        File処理(mDir)
        Me.oConn.Close()
    End Sub

    Private Sub Form3_DragEnter(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles Me.DragEnter
        ' Only file-system drops get the copy effect; other data leaves the effect at None, so the
        ' form does not accept that drop.
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then e.Effect = DragDropEffects.Copy
    End Sub
End Class
