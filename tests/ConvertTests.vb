Imports System.IO

''' <summary>
''' Each test runs the real form end to end through Ui and rebuilds its expected output from its own
''' input rows.
''' </summary>
Public Class ConvertTests

    ''' <summary>
    ''' The list file must start with exactly this header, since listRows is compared with it line
    ''' by line.
    ''' </summary>
    Private Const ListHeader As String = "No.,被保険者証記号,被保険者証番号,被保険者区分,事業所番号（提出用）,調査客体番号（提出用）"

    ''' <summary>
    ''' Converts the rows with Yes to M11001 into a new output folder and checks the three files
    ''' and the log window: converted row j gets the first new symbol plus kigouSteps(j) and the
    ''' first new number plus j; the other rows stay as they were. Returns the first converted row's
    ''' fields.
    ''' </summary>
    Private Function ConvertAndCheck(rows() As String, idxKigou As Integer, idxKubun As Integer, maxKigou As Integer, converted() As Integer, kigouSteps() As Integer) As String()
        Dim inFile = Ui.Input(rows)
        Dim outDir = Ui.NewFolder()
        Dim run = New Ui(inFile, outDir & "\", DialogResult.Yes)
        ' Answering Yes to the M11001 prompt must be the only message box on success; any error
        ' would add a second entry.
        Assert.Equal({Ui.Message("M11001")}, run.Messages)

        Dim outRows = File.ReadAllLines(Path.Combine(outDir, "data.csv"), Ui.ShiftJis)
        Assert.Equal(rows.Length, outRows.Length)
        Dim first = outRows(converted(0)).Split(","c)
        ' The new symbol and number read from the first converted row seed the expected values of
        ' every later converted row.
        Dim kigou = CInt(first(idxKigou)), bangou = CInt(first(idxKigou + 1))
        Dim listRows As New List(Of String) From {ListHeader}

        For i = 0 To rows.Length - 1
            Dim values = rows(i).Split(","c)
            ' j is the row's position among the converted rows, or -1, in which case the output
            ' row must equal the input row unchanged.
            Dim j = Array.IndexOf(converted, i)
            If j >= 0 Then
                Dim original = {values(idxKigou), values(idxKigou + 1)}
                ' Wrap keeps the counter in 1..max, for example Wrap(10000, 9999) = 1, and the
                ' format pads to the width of the first new symbol.
                values(idxKigou) = Ui.Wrap(kigou + kigouSteps(j), maxKigou).ToString(New String("0"c, first(idxKigou).Length))
                ' The number advances by one for each converted row, even when the symbol repeats.
                values(idxKigou + 1) = Ui.Wrap(bangou + j, 9999999).ToString("0000000")
                ' Each list row holds an eight-digit sequence number, the old symbol and number,
                ' the kubun, and the new symbol and number.
                listRows.Add(String.Join(",", {(j + 1).ToString("00000000"), original(0), original(1), values(idxKubun), values(idxKigou), values(idxKigou + 1)}))
            End If
            Assert.Equal(String.Join(",", values), outRows(i))
        Next

        ' The list file is named after the new symbol and number of the first converted row.
        Dim listFile = Path.Combine(outDir, "data_1_" & first(idxKigou) & "_" & first(idxKigou + 1) & ".csv")
        Assert.Equal(listRows, File.ReadAllLines(listFile, Ui.ShiftJis))

        Dim logFile = Assert.Single(Directory.GetFiles(outDir, "*.log"))
        Assert.Matches("^data_\d{14}\.log$", Path.GetFileName(logFile))
        Dim log = File.ReadAllText(logFile)
        Assert.Equal(log, run.LogText)
        Assert.Contains("入力ファイル名:" & inFile & vbCrLf, log)
        Assert.Contains("出力ファイル名:" & outDir & "\data.csv" & vbCrLf, log)
        Assert.Contains("データ入力件数:          " & rows.Length & "件", log)
        Assert.Contains("データ出力件数:          " & rows.Length & "件", log)
        Assert.Contains(Path.GetFileName(listFile), log)
        ' Only data.csv, the list and the log may be written.
        Assert.Equal(3, Directory.GetFiles(outDir).Length)
        Return first
    End Function

    <Fact>
    Public Sub ConvertsKumiaiAndKyoukaiFiles()
        Dim kumiai = {Ui.Kumiai("120", "345"), Ui.Kumiai("120", "346"), "9,neither,layout",
                      Ui.Kumiai("77", "12"), Ui.Kumiai("12345", "1"), Ui.Kumiai("78", "13")}
        ' In the kumiai layout the symbol is at 4, the number at 5 and the kubun at 14; both rows
        ' with symbol 120 take step 0, 77 and 78 take steps 1 and 2, and row 2 and the five-digit
        ' symbol 12345 stay unchanged.
        Dim first = ConvertAndCheck(kumiai, 4, 14, 9999, {0, 1, 3, 5}, {0, 0, 1, 2})
        Assert.Matches("^\d{4}$", first(4))
        Assert.Matches("^\d{7}$", first(5))
        Assert.True(CInt(first(4)) > 120 AndAlso CInt(first(5)) > 345)

        Dim kyoukai = {Ui.Row("6", 150, 1, 11, "10", "5"), Ui.Row("8", 150, 1, 11, "10", "6"), Ui.Row("6", 150, 1, 11, "20", "7")}
        ' In the kyoukai layout the symbol is at 1 and the kubun at 11; rows starting 6 and 8 both
        ' convert, and symbols 10, 10, 20 give steps 0, 0, 1.
        first = ConvertAndCheck(kyoukai, 1, 11, 99999999, {0, 1, 2}, {0, 0, 1})
        Assert.Equal({"00000001", "0000001"}, {first(1), first(2)})
    End Sub

    <Fact>
    Public Sub RepeatedKumiaiSymbolKeepsItsFirstNewSymbol()
        Dim rows = {Ui.Kumiai("120", "345"), Ui.Kumiai("77", "12"), Ui.Kumiai("0120", "9"), Ui.Kumiai("0120", "10")}
        ' The test expects 0120 to take the same new symbol as 120 (step 0) while 77 takes step 1,
        ' so symbols are matched by value, not text.
        ConvertAndCheck(rows, 4, 14, 9999, {0, 1, 2, 3}, {0, 1, 0, 0})
    End Sub

    <Fact>
    Public Sub ConversionErrorIsShown()
        Dim outDir = Ui.NewFolder()
        ' A folder with the exact name of the list file the run will try to create makes writing
        ' that file fail.
        Dim blocked = Directory.CreateDirectory(Path.Combine(outDir, "data_1_00000001_0000001.csv")).FullName
        ' The message from opening that folder as a file is the text expected inside M15001.
        Dim reason = Assert.ThrowsAny(Of Exception)(Function() New StreamWriter(blocked)).Message
        Dim run = New Ui(Ui.Input(Ui.Row("6", 150, 1, 11, "10", "5")), outDir & "\", DialogResult.Yes)
        Assert.Equal({Ui.Message("M11001"), Ui.Message("M15001", reason)}, run.Messages)
        ' After a failure neither the log window nor a log file appears.
        Assert.Null(run.LogText)
        Assert.Empty(Directory.GetFiles(outDir, "*.log"))
    End Sub

    <Fact>
    Public Sub ChecksStopBeforeWritingAnything()
        Dim inFile = Ui.Input(Ui.Kumiai("120", "345"))
        Dim outDir = Ui.NewFolder()
        Dim missing = Path.Combine(outDir, "missing")

        ' Answering No to M11001 ends the run with no further message.
        Assert.Equal({Ui.Message("M11001")}, New Ui(inFile, outDir & "\", DialogResult.No).Messages)
        ' A missing input file is reported by M12002 with its path.
        Assert.Equal({Ui.Message("M11001"), Ui.Message("M12002", missing)}, New Ui(missing, outDir & "\", DialogResult.Yes).Messages)
        ' A missing output folder is reported by M12002 with the folder text including its
        ' trailing backslash.
        Assert.Equal({Ui.Message("M11001"), Ui.Message("M12002", missing & "\")}, New Ui(inFile, missing & "\", DialogResult.Yes).Messages)
        ' An output folder equal to the input file's folder gives M12003.
        Assert.Equal({Ui.Message("M11001"), Ui.Message("M12003")}, New Ui(inFile, Path.GetDirectoryName(inFile) & "\", DialogResult.Yes).Messages)
        Assert.Empty(Directory.GetFiles(outDir))
        Assert.Single(Directory.GetFiles(Path.GetDirectoryName(inFile)))

        File.WriteAllText(Path.Combine(outDir, "data.csv"), "old")
        ' With data.csv already in the output folder, answering No to the M12004 prompt keeps the
        ' old file.
        Assert.Equal({Ui.Message("M11001"), Ui.Message("M12004")}, New Ui(inFile, outDir & "\", DialogResult.Yes, DialogResult.No).Messages)
        Assert.Equal("old", File.ReadAllText(Path.Combine(outDir, "data.csv")))
        Assert.Single(Directory.GetFiles(outDir))
    End Sub

End Class
