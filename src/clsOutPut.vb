' Shows message boxes built from resource message templates and writes a processing-result log for
' the conversion tool. DispMsgBox looks up a message by code, fills in its XXXX and YYYY
' placeholders and shows it under the fixed title; if anything fails it shows M03005 and returns
' Abort. DispMemory builds the log path, has setMemLog assemble the text, writes it to disk and
' then shows it in a frmMemoryOut dialog. Errors in DispMemory go back through DispMsgBox as
' M15002, so both paths depend on the same resource table.
Imports System
Imports System.IO
Imports System.Resources
Imports System.Collections

''' <summary>
''' 画面表示とログ作成
''' </summary>
Public Class clsOutPut

    ''' <summary>
    ''' Caption used for every message box this class shows, including the fallback error box.
    ''' </summary>
    Private Const strSystemTitle As String = "被保険者証記号・番号変換ツール"
    ''' <summary>
    ''' Placeholder tokens in the message templates; String.Replace swaps every occurrence, matching
    ''' case exactly.
    ''' </summary>
    Private Const strSETXXXX As String = "XXXX"
    Private Const strSETYYYY As String = "YYYY"

    ''' <summary>
    ''' メッセージボックスの表示
    ''' </summary>
    ''' <param name="strMsgCd">メッセージコード</param>
    ''' <param name="btnStyle">ボタン種類</param>
    ''' <param name="msgStyle">メッセージ種別</param>
    ''' <param name="strXXXX">変更後文字列</param>
    ''' <param name="strYYYY">変更後文字列</param>
    ''' <returns>MsgBoxResult</returns>
    Public Function DispMsgBox(ByVal strMsgCd As String, _
                                ByVal btnStyle As MsgBoxStyle, _
                                ByVal msgStyle As MsgBoxStyle, _
                                Optional ByVal strXXXX As String = "", _
                                Optional ByVal strYYYY As String = "" _
                                ) As MsgBoxResult

        Dim strMsg As String = ""
        Dim resMessage As ResourceManager

        Try

            '-- メッセージ文字列から、文字変換 --
            resMessage = My.Resources.resMessage.ResourceManager
            ' ResourceManager.GetString returns Nothing for an unknown code, so a later Replace on
            ' it throws and the catch block shows M03005 instead.
            strMsg = resMessage.GetString(strMsgCd)

            ' Trim treats Nothing as empty, so a missing or blank-only argument leaves the
            ' placeholder text in the message. XXXX is replaced before YYYY, so if strXXXX itself
            ' contains YYYY, that text is also replaced in the next step.
            If Trim(strXXXX) <> "" Then
                strMsg = strMsg.Replace(strSETXXXX, strXXXX)
            End If

            If Trim(strYYYY) <> "" Then
                strMsg = strMsg.Replace(strSETYYYY, strYYYY)
            End If

            '-- メッセージボックス表示 --
            DispMsgBox = MsgBox(strMsg, btnStyle Or msgStyle, strSystemTitle)

        Catch ex As Exception
            ' Reads M03005 directly rather than calling DispMsgBox again, so a broken lookup
            ' cannot recurse. The caller gets Abort instead of a button the user pressed.
            MsgBox(My.Resources.resMessage.M03005, MsgBoxStyle.Critical, strSystemTitle)
            Return MsgBoxResult.Abort
        End Try

    End Function

    ''' <summary>
    ''' ログの作成と印字
    ''' </summary>
    ''' <param name="executionTime">実行時間</param>
    ''' <param name="dtLogName">日付（印字用）</param>
    ''' <param name="strInputFileName">入力ファイル名</param>
    ''' <param name="strOutputFileName">出力ファイル名</param>
    ''' <param name="intInputCount">入力件数</param>
    ''' <param name="intOutPutCount">出力件数</param>
    ''' <param name="strListName">ファイル一覧</param>
    Public Sub DispMemory(ByVal executionTime As String, _
                            ByVal dtLogName As Date, _
                            ByVal strInputFileName As String, _
                            ByVal strOutputFileName As String, _
                            ByVal intInputCount As Integer, _
                            ByVal intOutPutCount As Integer, _
                            ByVal strListName As ArrayList, _
                            ByVal strFolderPath As String _
                            )

        Dim strContent As String = ""
        Dim strFileName As String
        Dim frmMemoryOutShow As frmMemoryOut

        ' strFolderPath is joined without a separator, so it must end with one. For example,
        ' folder C:\logs\ and input D:\in\data.csv give C:\logs\data_ followed by the 14-digit
        ' timestamp and .log.
        Try
            '-- ログファイル名 --
            strFileName = strFolderPath & Path.GetFileNameWithoutExtension(strInputFileName) & "_" & _
                            dtLogName.ToString("yyyyMMddHHmmss") & ".log"

            '-- ログ印字用文字列の作成 --
            strContent = setMemLog(executionTime, strFileName, strInputFileName, strOutputFileName, intInputCount.ToString, intOutPutCount.ToString, strListName)

            ' The form receives the same text that goes to the file, so the window and the log
            ' always match.
            frmMemoryOutShow = New frmMemoryOut
            frmMemoryOutShow.SetData = strContent

            '-- ファイル書込 --
            File.WriteAllText(strFileName, strContent)

            ' The dialog is shown only after the write succeeds. Any exception above shows M15002
            ' with its reason in place of the log window.
            frmMemoryOutShow.ShowDialog()
            frmMemoryOutShow.Dispose()

        Catch ex As Exception
            ' The exception text fills the XXXX slot of M15002.
            DispMsgBox("M15002", MsgBoxStyle.OkOnly, MsgBoxStyle.Critical, ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' ログに載せる文字列の作成
    ''' </summary>
    ''' <param name="executionTime">実行時間</param>
    ''' <param name="strLogFileName">ログファイル名</param>
    ''' <param name="strInputFileName">入力ファイル名</param>
    ''' <param name="strOutputFileName">出力ファイル名</param>
    ''' <param name="strInputCnt">入力件数</param>
    ''' <param name="strOutputCnt">出力件数</param>
    ''' <param name="strListName">一覧</param>
    ''' <returns>String</returns>
    Private Function setMemLog(ByVal executionTime As String, _
                                ByVal strLogFileName As String, _
                                ByVal strInputFileName As String, _
                                ByVal strOutputFileName As String, _
                                ByVal strInputCnt As String, _
                                ByVal strOutputCnt As String, _
                                ByVal strListName As ArrayList _
                                ) As String
        Dim strContent As String = ""
        Dim resMessage As ResourceManager

        strContent = ""
        ' Builds the fixed header, then one labelled line per value, with blank lines between
        ' groups.
        strContent = "   ============================== " & vbCrLf
        strContent = strContent & "   被保険者証記号・番号変換ツール  " & vbCrLf
        strContent = strContent & "   ============================== " & vbCrLf
        strContent = strContent & vbCrLf
        ' The log names its own file path, so the shown window tells the user where the log was
        ' saved.
        strContent = strContent & "   変換処理結果ログファイル名：" & strLogFileName & vbCrLf
        strContent = strContent & vbCrLf
        strContent = strContent & "   ◆◇◆ 変換処理結果 ログ ◆◇◆ " & vbCrLf
        strContent = strContent & vbCrLf
        strContent = strContent & "   ■ 実行時間 :" & executionTime & vbCrLf
        strContent = strContent & vbCrLf
        strContent = strContent & "   ■ 入力ファイル名:" & strInputFileName & vbCrLf
        strContent = strContent & "   ■ 出力ファイル名:" & strOutputFileName & vbCrLf
        strContent = strContent & vbCrLf
        strContent = strContent & "   ■ データ入力件数:          " & strInputCnt & "件" & vbCrLf
        strContent = strContent & "   ■ データ出力件数:          " & strOutputCnt & "件" & vbCrLf
        strContent = strContent & vbCrLf
        strContent = strContent & "   被保険者証記号・番号対応リストファイル名:" & vbCrLf
        ' An empty list is replaced by the M16001 message, which is appended without a trailing
        ' line break, unlike the list entries. A Nothing list throws here, and DispMemory's catch
        ' reports that as M15002.
        If strListName.Count = 0 Then
            resMessage = My.Resources.resMessage.ResourceManager

            strContent = strContent & "   " & resMessage.GetString("M16001")

            resMessage = Nothing

        Else

            ' Each list entry gets its own indented line in the order the list holds it.
            For Each strWkName As String In strListName
                strContent = strContent & "   " & strWkName & vbCrLf
            Next strWkName

        End If

        Return strContent

    End Function


End Class
