Imports System.IO
Imports System.Reflection
Imports System.Text

''' <summary>
''' Drives the real frmChange as a user would: fills both paths, clicks 変換, answers each message
''' box in turn from a timer, reads the log window and closes it with its button.
''' </summary>
Friend Class Ui
    Public Shared ReadOnly ShiftJis As Encoding = Encoding.GetEncoding("shift_jis")

    Public ReadOnly Messages As New List(Of String)
    Public LogText As String

    Public Sub New(inFile As String, outFolder As String, ParamArray answers() As DialogResult)
        Dim frm As New frmChange
        frm.Show()
        frm.Controls("txtFileName").Text = inFile
        frm.Controls("txtFolderName").Text = outFolder
        Click(frm.Controls("btnChange"),
            Sub(f)
                If TypeOf f Is frmMemoryOut Then
                    LogText = f.Controls("txtMemory").Text
                    CType(f.Controls("btnClose"), Button).PerformClick()
                ElseIf f.GetType().Name = "MessageBoxForm" Then
                    Messages.Add(CStr(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)))
                    f.DialogResult = If(Messages.Count <= answers.Length, answers(Messages.Count - 1), DialogResult.OK)
                End If
            End Sub)
        frm.Dispose()
    End Sub

    ''' <summary>
    ''' Clicks the button. Meanwhile a timer hands each other window that is open and not yet
    ''' answered to answer, as the modal loops of the click let it tick.
    ''' </summary>
    Public Shared Sub Click(button As Control, answer As Action(Of Form))
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick,
            Sub()
                For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray()
                    If f IsNot button.FindForm() AndAlso f.DialogResult = DialogResult.None Then answer(f)
                Next
            End Sub
        timer.Start()
        CType(button, Button).PerformClick()
        timer.Stop()
    End Sub

    Public Shared Function Message(code As String, Optional xxxx As String = "XXXX") As String
        Return New Resources.ResourceManager("hj_Conv.resMessage", GetType(frmChange).Assembly).GetString(code).Replace("XXXX", xxxx)
    End Function

    ''' <summary>A new empty folder.</summary>
    Public Shared Function NewFolder() As String
        Return Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "hjConv-" & Guid.NewGuid().ToString("N"))).FullName
    End Function

    ''' <summary>Writes the rows as Shift_JIS to data.csv in a new folder and returns its path.</summary>
    Public Shared Function Input(ParamArray rows() As String) As String
        Dim file = Path.Combine(NewFolder(), "data.csv")
        IO.File.WriteAllLines(file, rows, ShiftJis)
        Return file
    End Function

    ''' <summary>A record of the given layout: kubun 1 and a Japanese name in field 3.</summary>
    Public Shared Function Row(first As String, fields As Integer, idxKigou As Integer, idxKubun As Integer, kigou As String, bangou As String) As String
        Dim values(fields - 1) As String
        values(0) = first
        values(3) = "健保組合"
        values(idxKigou) = kigou
        values(idxKigou + 1) = bangou
        values(idxKubun) = "1"
        Return String.Join(",", values)
    End Function

    Public Shared Function Kumiai(kigou As String, bangou As String) As String
        Return Row("2", 153, 4, 14, kigou, bangou)
    End Function

    ''' <summary>A counter value as the program wraps it: max is followed by 1.</summary>
    Public Shared Function Wrap(value As Integer, max As Integer) As Integer
        Return (value - 1) Mod max + 1
    End Function
End Class
