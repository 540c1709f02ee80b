' Converts a Shift_JIS comma-delimited file by replacing the symbol and number fields of
' recognised rows with new sequential values. It writes the converted file to a chosen folder,
' along with list files that pair each row's old values with its new ones. The selection handlers
' fill two text boxes, and btnEnabled enables the convert button only when both hold text.
' btnChange_Click checks the paths, counts lines for the progress bar, then reads each row once:
' rows it does not recognise or cannot convert are copied unchanged, and converted rows take
' values from counters shared across the whole file. rndmStart seeds those counters from the first
' converted row, createList opens each list file and createLine builds its rows.
Imports System.IO
Imports System.Text

Public Class frmChange

#Region "Variable"

    ''' <summary>
    ''' Message helper used for every prompt and for the final summary; the codes passed to it
    ''' select the text shown.
    ''' </summary>
    Private _msgOut As New clsOutPut

    Private _rtnMsg As MsgBoxResult
    ''' <summary>
    ''' Every file read or written here uses this Shift_JIS encoding, so the output keeps the
    ''' input's character encoding.
    ''' </summary>
    Private shift_jis As Encoding = Encoding.GetEncoding("shift_jis")
    ''' <summary>
    ''' Paths of the list files created in the current run; reset at the start of each conversion
    ''' and filled by createList.
    ''' </summary>
    Private _strListName As ArrayList

    ''' <summary>
    ''' Upper limits for the generated counters, each of which wraps to 1 once passed. They match
    ''' the padded widths: 4 digits for a Kumiai symbol, 8 for a Kyoukai symbol and 7 for the
    ''' number.
    ''' </summary>
    Private Const MAX_KIGOU_KUMIAI As Integer = 9999
    Private Const MAX_KIGOU_KYOUKAI As Integer = 99999999
    Private Const MAX_BANGOU As Integer = 9999999

    Public Enum KumiaiKyoukaiFlg
        Kumiai = 0
        Kyoukai = 1
    End Enum
    ''' <summary>
    ''' Exact field count a row must have, after splitting on commas, to be treated as that type.
    ''' </summary>
    Public Enum Elements As Integer
        Kumiai = 153
        Kyoukai = 150
    End Enum
    Public Enum KetaKigou As Integer
        Kumiai = 4
        Kyoukai = 8
    End Enum
    ''' <summary>
    ''' Zero-based column of the symbol field in a split row; IdxBangou and IdxKubun give the number
    ''' and division columns the same way.
    ''' </summary>
    Public Enum IdxKigou As Integer
        Kumiai = 4
        Kyoukai = 1
    End Enum
    Public Enum IdxBangou As Integer
        Kumiai = 5
        Kyoukai = 2
    End Enum
    Public Enum IdxKubun As Integer
        Kumiai = 14
        Kyoukai = 11
    End Enum

    'ファイルCSV区切り文字
    Private Const DELIMITCOM As String = ","

#End Region

#Region "Form"
    ' Form Load
    Private Sub frmChange_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Clearing both boxes makes btnEnabled disable the convert button until a file and a
        ' folder are chosen.
        txtFileName.Clear()
        txtFolderName.Clear()

        Call btnEnabled()

    End Sub
#End Region

#Region "File Select Button Action"

    ' ファイルを開く
    Private Sub btnOpenFileDialog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpenFileDialog.Click

        ofdFileFromExtraSystem.FileName = ""

        ofdFileFromExtraSystem.Filter = "すべてのファイル(*.*)|*.*|" & _
                                        "CSV(ｶﾝﾏ区切り)形式 (*.csv)|*.csv|" & _
                                        "テキスト形式 (*.txt)|*.txt|" & _
                                        "ﾃﾞｰﾀ形式 (*.dat)|*.dat"

        ofdFileFromExtraSystem.ShowDialog()

    End Sub

    ' ファイルを開く
    Private Sub ofdFileFromExtraSystem_FileOk(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ofdFileFromExtraSystem.FileOk

        txtFileName.Clear()

        ' Setting the text raises TextChanged, which re-evaluates the convert button.
        txtFileName.Text = ofdFileFromExtraSystem.FileName

    End Sub

    ' 終了
    Private Sub btnEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnd.Click
        Application.Exit()
    End Sub

#End Region

#Region "Folder Select Button Action"

    ' フォルダを開く
    Private Sub btnOpenFolderDialog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpenFolderDialog.Click
        Dim dlg As New FolderBrowserDialog
        Dim localFolderPath As String = dlg.SelectedPath

        dlg.ShowNewFolderButton = False

        ' ダイアログを表示する
        If dlg.ShowDialog() = DialogResult.Cancel Then
            Exit Sub
        End If

        Me.txtFolderName.Clear()
        ' 選択されたフォルダを表示する
        localFolderPath = dlg.SelectedPath

        ' The folder path shown ends in a backslash, e.g. C:\out becomes C:\out\.
        If localFolderPath.EndsWith("\") = False Then
            localFolderPath = localFolderPath + "\"
        End If

        txtFolderName.Text = localFolderPath
    End Sub

#End Region

#Region "Text Change"
    Private Sub txtFileName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFileName.TextChanged
        Call btnEnabled()
    End Sub
    Private Sub txtFolderName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFolderName.TextChanged
        Call btnEnabled()
    End Sub

    Private Sub btnEnabled()
        ' Both values are trimmed, so entries that are only whitespace keep the button disabled.
        If Not String.IsNullOrEmpty(txtFileName.Text.Trim()) And Not String.IsNullOrEmpty(txtFolderName.Text.Trim()) Then
            btnChange.Enabled = True
        Else
            btnChange.Enabled = False
        End If
    End Sub
#End Region

    '変換ボタン
    Private Sub btnChange_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChange.Click

        Dim _frmProg As frmProg
        Dim cntTotal As Integer
        Dim cntOutCsv As Integer
        Dim cntCsv As Integer           'リストを出力するよう
        Dim StartTime As Date

        Dim strInFile As String = ""
        Dim strOutFolder As String = ""
        Dim strOutPath As String = ""

        cntOutCsv = 0
        cntCsv = 0
        cntTotal = 0

        _strListName = New ArrayList
        strInFile = txtFileName.Text.Trim()
        strOutFolder = txtFolderName.Text.Trim()

        ' Asks for confirmation; any answer other than Yes ends the click without touching any
        ' file.
        _rtnMsg = _msgOut.DispMsgBox("M11001", MsgBoxStyle.YesNo, MsgBoxStyle.Question, "", "")
        '「いいえ」を選択された際に、処理を中止する
        If _rtnMsg <> MsgBoxResult.Yes Then
            Exit Sub
        End If

        '•---ちぇっくけんさ・・・•
        '------------------------------
        'ファイル名チェック 存在チェック
        '-----------------------------
        Try
            ' GetFullPath serves only as a syntax test here: it throws on a malformed path, which
            ' is reported before the existence checks run.
            Path.GetFullPath(strInFile)
        Catch ex As Exception
            _rtnMsg = _msgOut.DispMsgBox("M12001", MsgBoxStyle.OkOnly, MsgBoxStyle.Critical, strInFile, "")
            Exit Sub
        End Try

        Try
            Path.GetFullPath(strOutFolder)
        Catch ex As Exception
            _rtnMsg = _msgOut.DispMsgBox("M12001", MsgBoxStyle.OkOnly, MsgBoxStyle.Critical, strOutFolder, "")
            Exit Sub
        End Try

        If Not System.IO.File.Exists(strInFile) Then
            _rtnMsg = _msgOut.DispMsgBox("M12002", MsgBoxStyle.OkOnly, MsgBoxStyle.Critical, strInFile, "")
            Exit Sub
        End If

        'フォルダが存在しません
        If Not System.IO.Directory.Exists(strOutFolder) Then
            _rtnMsg = _msgOut.DispMsgBox("M12002", MsgBoxStyle.OkOnly, MsgBoxStyle.Critical, strOutFolder, "")
            Exit Sub
        End If

        ' 入力フォルダと出力フォルダが同一チェック
        If strOutFolder.TrimEnd("\"c) = System.IO.Path.GetDirectoryName(strInFile).TrimEnd("\"c) Then
            _rtnMsg = _msgOut.DispMsgBox("M12003", MsgBoxStyle.OkOnly, MsgBoxStyle.Critical, "", "")
            Exit Sub
        End If

        If Not strOutFolder.EndsWith("\") Then
            strOutFolder = strOutFolder & "\"
        End If

        ' The output file takes the input file's name inside the output folder.
        strOutPath = strOutFolder & System.IO.Path.GetFileName(strInFile)

        If System.IO.File.Exists(strOutPath) Then
            _rtnMsg = _msgOut.DispMsgBox("M12004", MsgBoxStyle.YesNo, MsgBoxStyle.Question, "", "")
            If _rtnMsg <> MsgBoxResult.Yes Then
                Exit Sub
            End If
        End If

        StartTime = Now()

        _frmProg = New frmProg

        _frmProg.Show()
        ' DoEvents lets the progress form paint before this form is disabled for the long loop.
        Application.DoEvents()

        Me.Enabled = False

        Dim sr As System.IO.StreamReader = Nothing
        Dim sw_detail As System.IO.StreamWriter = Nothing
        Dim sw_mem As System.IO.StreamWriter = Nothing

        Try

            Dim intKetaKigou As Integer
            Dim intKetaBangou As Integer

            Dim mstrRowdata As String = ""

            Dim vaulesCurr() As String

            '-------------------------------------
            ' 
            ' 前行値保持変数
            Dim NowLineKigou As String              '前行 記号 
            Dim intAllCntKigou As Integer = 0       '全行 記号
            Dim intAllCntBangou As Integer = 0      '全行 番号

            Dim intKigouCol As Integer
            Dim intBangouCol As Integer
            Dim intKubunCol As Integer

            Dim retKumiaiOrKyoukai As KumiaiKyoukaiFlg
            Dim intElements As Integer

            Dim dicList As Dictionary(Of String, String)

            ' input ファイル読み込み
            sr = New System.IO.StreamReader(strInFile, shift_jis)
            ' The output is opened with append set to False, so an existing file the user agreed
            ' to replace is overwritten.
            sw_detail = New System.IO.StreamWriter(strOutPath, False, shift_jis)

            '桁数 ファイルから取得
            intKetaKigou = 0

            ' True until the first row is converted; that row seeds the counters, and every later
            ' converted row follows the running-counter branch.
            Dim isMakeBngou As Boolean = True

            '番号桁数
            intKetaBangou = 7

            ' 前行 記号  番号  
            intAllCntKigou = 0
            intAllCntBangou = 0
            NowLineKigou = ""

            dicList = New Dictionary(Of String, String)

            sw_mem = Nothing

            ' input ファイル ライン数取得
            Dim srCount As StreamReader
            ' A separate reader counts the lines first so the progress bar maximum equals the
            ' number of loop passes; the input is therefore read twice.
            srCount = New StreamReader(strInFile, shift_jis)
            Dim TotalCount As Integer = 0

            While srCount.Peek > -1
                srCount.ReadLine()
                TotalCount += 1
            End While
            srCount.Close()
            _frmProg.ProgressBar1.Maximum = TotalCount

            While sr.Peek > -1
                ' Progressバー
                _frmProg.ProgressBar1.Increment(1)
                Application.DoEvents()

                mstrRowdata = sr.ReadLine()

                cntTotal += 1
                ' The field count comes from a plain comma split, so commas inside quoted values
                ' are counted too.
                intElements = Split(mstrRowdata, DELIMITCOM).Length

                '最初の数値で指定してGyousuを読むとる場所が異なる
                If mstrRowdata.StartsWith("2") And intElements = Elements.Kumiai Then


                    ReDim vaulesCurr(Elements.Kumiai)
                    ' Rowlineより取得する
                    retKumiaiOrKyoukai = KumiaiKyoukaiFlg.Kumiai

                    intKigouCol = IdxKigou.Kumiai
                    intBangouCol = IdxBangou.Kumiai
                    intKubunCol = IdxKubun.Kumiai

                    intKetaKigou = KetaKigou.Kumiai

                ElseIf (mstrRowdata.StartsWith("6") _
                    Or mstrRowdata.StartsWith("8")) And intElements = Elements.Kyoukai Then

                    ReDim vaulesCurr(Elements.Kyoukai)
                    ' Rowlineより取得する
                    retKumiaiOrKyoukai = KumiaiKyoukaiFlg.Kyoukai

                    intKigouCol = IdxKigou.Kyoukai
                    intBangouCol = IdxBangou.Kyoukai
                    intKubunCol = IdxKubun.Kyoukai

                    intKetaKigou = KetaKigou.Kyoukai

                    '社保共済
                Else
                    ' Unrecognised rows are copied unchanged and counted as output rows, but they
                    ' get no list entry.
                    sw_detail.WriteLine(mstrRowdata)
                    sw_detail.Flush()
                    cntOutCsv += 1
                    Continue While
                End If

                vaulesCurr = Split(mstrRowdata, DELIMITCOM)

                Dim rtnCurrBangou As String

                Dim rtnCurrkigou As String = vaulesCurr(intKigouCol)

                ' The zero-padded original symbol is the key for comparisons and for dicList, so
                ' "123" and "0123" count as the same symbol when the width is 4.
                Dim rtnStrKigouPadLeft As String = rtnCurrkigou.PadLeft(intKetaKigou, "0")

                rtnCurrBangou = vaulesCurr(intBangouCol)
                Dim strListFileName As String = ""


                '桁数確認
                '事業所 調査客体確認
                If vaulesCurr(intKigouCol).Length > intKetaKigou Or _
                    vaulesCurr(intBangouCol).Length > intKetaBangou Then
                    sw_detail.WriteLine(mstrRowdata)
                    sw_detail.Flush()
                    cntOutCsv += 1
                Else
                    '記号被保険者区分キー設定:
                    If isMakeBngou = True Then

                        If retKumiaiOrKyoukai = KumiaiKyoukaiFlg.Kumiai Then
                            ' A non-numeric first Kumiai row is copied unchanged and isMakeBngou
                            ' stays True, so the next eligible row becomes the seed instead.
                            If Not IsNumeric(rtnCurrkigou) Or Not IsNumeric(rtnCurrBangou) Then
                                sw_detail.WriteLine(mstrRowdata)
                                sw_detail.Flush()
                                cntOutCsv += 1
                                Continue While
                            End If

                            '開始番号開始取得
                            rndmStart(rtnCurrkigou, rtnCurrBangou, intAllCntKigou, intAllCntBangou)

                        Else
                            ' Kyoukai seeding starts both counters at 1, without randomness.
                            intAllCntKigou = 1
                            intAllCntBangou = 1
                        End If

                        '出力順計算　最初
                        vaulesCurr(intKigouCol) = intAllCntKigou.ToString().PadLeft(intKetaKigou, "0")
                        vaulesCurr(intBangouCol) = intAllCntBangou.ToString().PadLeft(intKetaBangou, "0")

                        '読込ファイル作成 記号 番号 調査客体番号 0 1 21 2 
                        mstrRowdata = String.Join(DELIMITCOM, vaulesCurr)

                        sw_detail.WriteLine(mstrRowdata)
                        sw_detail.Flush()
                        cntOutCsv += 1

                        cntCsv += 1
                        ' strListFileName receives the list file path. The file name carries the new
                        ' symbol and number of the first row it holds.
                        sw_mem = createList(strOutPath, cntCsv, vaulesCurr(intKigouCol), vaulesCurr(intBangouCol), strListFileName)


                        ' 読込ファイル作成
                        mstrRowdata = createLine(1, rtnCurrkigou, rtnCurrBangou, vaulesCurr(intKubunCol), vaulesCurr(intKigouCol), vaulesCurr(intBangouCol))

                        sw_mem.WriteLine(mstrRowdata)
                        sw_mem.Flush()

                        '初回値のみ
                        isMakeBngou = False
                        NowLineKigou = rtnStrKigouPadLeft

                        ' track用の記号を追加
                        If retKumiaiOrKyoukai = KumiaiKyoukaiFlg.Kumiai Then
                            ' dicList maps each original Kumiai symbol to its new one, so a symbol
                            ' that returns later, even after other symbols, reuses the same new
                            ' symbol.
                            dicList.Add(rtnStrKigouPadLeft, vaulesCurr(intKigouCol))
                        End If

                    Else
                        '記号被保険者区分キー設定：2行目以降

                        If Not NowLineKigou = rtnStrKigouPadLeft Then

                            ' Only Kumiai symbols are recorded, so a returning Kyoukai symbol
                            ' always gets a fresh value.
                            If retKumiaiOrKyoukai = KumiaiKyoukaiFlg.Kumiai And dicList.ContainsKey(rtnStrKigouPadLeft) Then

                                vaulesCurr(intKigouCol) = dicList(rtnStrKigouPadLeft)

                            Else

                                ' A new symbol advances the counter; past 9999 for Kumiai or
                                ' 99999999 for Kyoukai it restarts at 1, so 9999 + 1 becomes 0001.
                                intAllCntKigou = intAllCntKigou + 1

                                Dim intKigouMax As Integer = 0

                                If retKumiaiOrKyoukai = KumiaiKyoukaiFlg.Kumiai Then
                                    intKigouMax = MAX_KIGOU_KUMIAI
                                Else
                                    intKigouMax = MAX_KIGOU_KYOUKAI
                                End If

                                If intAllCntKigou > intKigouMax Then
                                    intAllCntKigou = 1
                                End If

                                vaulesCurr(intKigouCol) = intAllCntKigou.ToString().PadLeft(intKetaKigou, "0")

                                'dictionary object
                                If retKumiaiOrKyoukai = KumiaiKyoukaiFlg.Kumiai Then
                                    dicList.Add(rtnStrKigouPadLeft, vaulesCurr(intKigouCol))
                                End If

                            End If

                            ' NowLineKigou holds the padded original symbol of the previous
                            ' converted row, including one resolved through dicList.
                            NowLineKigou = rtnStrKigouPadLeft

                        Else
                            ' The same symbol as the previous converted row keeps that row's new
                            ' symbol. For Kumiai it stands in dicList, since the counter may have
                            ' moved on before a symbol was reused.
                            If dicList.ContainsKey(rtnStrKigouPadLeft) Then
                                vaulesCurr(intKigouCol) = dicList(rtnStrKigouPadLeft)
                            Else
                                vaulesCurr(intKigouCol) = intAllCntKigou.ToString().PadLeft(intKetaKigou, "0")
                            End If

                        End If

                        ' The number counter advances on every converted row after the first,
                        ' whether or not the symbol changed, and wraps from 9999999 back to 1.
                        intAllCntBangou = intAllCntBangou + 1

                        If intAllCntBangou > MAX_BANGOU Then
                            intAllCntBangou = 1
                        End If

                        vaulesCurr(intBangouCol) = intAllCntBangou.ToString().PadLeft(intKetaBangou, "0")

                        mstrRowdata = String.Join(DELIMITCOM, vaulesCurr)

                        sw_detail.WriteLine(mstrRowdata)
                        sw_detail.Flush()
                        cntOutCsv += 1

                        '100万件ごと
                        'ファイルCSS出力「件数　最初は必ずfalse」達成してから100万件毎
                        '.csvファイル作成

                        If cntCsv Mod 1000000 = 0 Then
                            sw_mem.Close()
                            '最初のstrListFileNameは取得できるが最後がnullなのでローカル変数作成して取得
                            sw_mem = createList(strOutPath, CInt(cntCsv / 1000000 + 1), vaulesCurr(intKigouCol), vaulesCurr(intBangouCol), strListFileName)

                        End If

                        ' cntCsv counts list rows across all list files; createLine turns it back
                        ' into a number within the file, e.g. 1000001 Mod 1000000 = 1.
                        cntCsv += 1

                        '「読込ファイル作成」
                        mstrRowdata = createLine(cntCsv Mod 1000000, rtnCurrkigou, rtnCurrBangou, vaulesCurr(intKubunCol), vaulesCurr(intKigouCol), vaulesCurr(intBangouCol))

                        sw_mem.WriteLine(mstrRowdata)
                        sw_mem.Flush()

                        '「最後の行まで」
                    End If

                    mstrRowdata = ""

                End If

            End While

            Dim EndTime As Date = Now()

            sr.Close()
            sw_detail.Close()

            ' メモリファイル閉じて

            If cntCsv > 0 Then
                sw_mem.Close()
            End If

            _frmProg.Close()
            Me.Enabled = True

            Dim strMemMsg As String = ""

            ' The summary shows the start and end times in a Japanese date format that includes
            ' the weekday.
            strMemMsg = StartTime.ToString("yyyy年MM月dd日（ddd） HH:mm:ss") & " ～ " _
                & EndTime.ToString("yyyy年MM月dd日（ddd） HH:mm:ss")

            ' Passes the counts of rows read and written, together with the list file paths, to
            ' the summary display.
            Call _msgOut.DispMemory(strMemMsg, StartTime, strInFile, strOutPath, cntTotal, cntOutCsv, _strListName, strOutFolder)

        Catch ex As Exception
            ' On any failure the open streams are closed and the form is re-enabled so the user
            ' can try again; files already written stay as they are.
            If sr IsNot Nothing Then sr.Close()
            If sw_detail IsNot Nothing Then sw_detail.Close()
            If sw_mem IsNot Nothing Then sw_mem.Close()
            _frmProg.Close()
            Me.Enabled = True
            _rtnMsg = _msgOut.DispMsgBox("M15001", MsgBoxStyle.OkOnly, MsgBoxStyle.Critical, ex.Message, "")
        End Try

    End Sub

    ''' <summary>
    ''' Computes random starting values for the symbol and number counters and returns them through
    ''' the ByRef parameters. Random.Next excludes its upper bound, so a symbol below 9999 gives a
    ''' start from value + 1 to 9999, and 9999 or more gives 1 to 9998. The number works the same
    ''' way with the bounds 10000000 and 9999999. Negative inputs are taken as absolute values.
    ''' </summary>
    Private Sub rndmStart(ByVal strKigou As String, ByVal strBangou As String, ByRef intStartZigyou As Integer, ByRef intStartTyousa As Integer)

        Dim KigouValue As Integer
        Dim BangouValue As Integer
        Dim MaxValue As Integer
        Dim MinValue As Integer

        Dim r As New Random()

        MinValue = 0
        MaxValue = 0

        ' If either string cannot be converted to an integer, both counters keep the values they
        ' had, because both conversions happen before either counter is assigned.
        Try
            KigouValue = Math.Abs(CInt(strKigou))
            BangouValue = Math.Abs(CInt(strBangou))

            If KigouValue >= MAX_KIGOU_KUMIAI Then
                MinValue = 1
                MaxValue = MAX_KIGOU_KUMIAI
            Else
                MinValue = KigouValue + 1
                MaxValue = 10000
            End If
            intStartZigyou = r.Next(MinValue, MaxValue)

            MinValue = 0
            MaxValue = 0
            If BangouValue >= MAX_BANGOU Then
                MinValue = 1
                MaxValue = MAX_BANGOU
            Else
                MinValue = BangouValue + 1
                MaxValue = 10000000
            End If
            intStartTyousa = r.Next(MinValue, MaxValue)
        Catch ex As Exception

        End Try

    End Sub

#Region "MEMORY"

    ''' <summary>
    ''' Builds the list file path beside the output file as &lt;output
    ''' name&gt;_&lt;index&gt;_&lt;symbol&gt;_&lt;number&gt;.csv, records it in _strListName and
    ''' returns an open Shift_JIS writer with the header already written; the caller closes it.
    ''' Exceptions pass up to the conversion handler's Catch.
    ''' </summary>
    Private Function createList(ByVal strOutFileName As String, ByVal intCntList As Integer, ByVal strZigyo As String, ByVal strTyousa As String, ByRef strListName As String) As System.IO.StreamWriter
        Dim strListHeader As String

        strListHeader = "No.,被保険者証記号,被保険者証番号,被保険者区分,事業所番号（提出用）,調査客体番号（提出用）"

        Dim swList As System.IO.StreamWriter

        swList = Nothing

        Try

            strListName = Path.Combine(Path.GetDirectoryName(strOutFileName), Path.GetFileNameWithoutExtension(strOutFileName) & "_" & intCntList.ToString() & "_" & strZigyo & "_" & strTyousa & ".csv")

            _strListName.Add(strListName)

            swList = New System.IO.StreamWriter(strListName, False, shift_jis)
            swList.WriteLine(strListHeader)
            swList.Flush()

        Catch ex As Exception
            Throw
        End Try

        Return swList

    End Function

#End Region

    ''' <summary>
    ''' Builds one list row that matches createList's header columns. The caller passes cntCsv Mod
    ''' 1000000, so 0 stands for the millionth row of a file and becomes 1000000. The number is
    ''' padded to 8 digits, e.g. 42 gives 00000042.
    ''' </summary>
    Private Function createLine(ByVal intCntNo As Integer, ByVal strKigou As String, ByVal strBangou As String, ByVal strKubun As String, ByVal strZigyo As String, ByVal strTyousa As String) As String
        If intCntNo = 0 Then
            intCntNo = 1000000
        End If

        Dim stringCntNo As String = intCntNo.ToString().PadLeft(8, "0")

        Dim values() As String = {stringCntNo, strKigou, strBangou, strKubun, strZigyo, strTyousa}

        Return String.Join(DELIMITCOM, values)

    End Function

End Class
