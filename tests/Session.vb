Imports System.Reflection
Imports System.Runtime.ExceptionServices
Imports System.Threading

''' <summary>
''' Test helper: starts Form1 on a thread of its own in a new temporary working folder, with the
''' given BNG7X7.DB, and answers each message box as a user would: it notes "caption|text" in
''' Seen and clicks the next of the given answers, or OK.
''' </summary>
Friend Class Session
    Public ReadOnly Seen As New List(Of String)
    Private ReadOnly Answers As New Queue(Of DialogResult)
    Public Form As Form1

    Public Shared Function Run(db As String, steps As Action(Of Form1), ParamArray answers() As DialogResult) As Session
        Dim s As New Session
        Array.ForEach(answers, AddressOf s.Answers.Enqueue)
        Dim folder = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(folder)
        Environment.CurrentDirectory = folder
        If db IsNot Nothing Then File.WriteAllText("BNG7X7.DB", db)
        Dim failure As Exception = Nothing
        Dim t As New Thread(
            Sub()
                Try
                    Using clock As New Windows.Forms.Timer With {.Interval = 20}
                        AddHandler clock.Tick, AddressOf s.Answer
                        clock.Start()
                        s.Form = New Form1()
                        s.Form.Show()
                        Application.DoEvents()
                        steps(s.Form)
                        If Not s.Form.IsDisposed Then s.Form.Dispose()
                    End Using
                Catch ex As Exception
                    failure = ex
                End Try
            End Sub)
        t.SetApartmentState(ApartmentState.STA)
        t.Start()
        t.Join()
        If failure IsNot Nothing Then ExceptionDispatchInfo.Capture(failure).Throw()
        Return s
    End Function

    Private Sub Answer(sender As Object, e As EventArgs)
        For Each f As Form In Application.OpenForms
            Dim text = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
            If text IsNot Nothing AndAlso f.DialogResult = DialogResult.None Then
                Seen.Add(f.Text & "|" & CStr(text.GetValue(f)))
                f.DialogResult = If(Answers.Count > 0, Answers.Dequeue(), DialogResult.OK)
                Exit For
            End If
        Next
    End Sub

    Public ReadOnly Property Captions As String()
        Get
            Return Seen.Select(Function(m) m.Split("|"c)(0)).ToArray()
        End Get
    End Property

    ''' <summary>A card row: 49 distinct two-digit cells, cell k being (k * step + shift) mod 99
    ''' + 1 with step 1 + 3 * (shift \ 99), so that each shift below 396 gives its own layout;
    ''' the centre is "**".</summary>
    Public Shared Function Row(number As String, Optional shift As Integer = 0) As String
        Return number & "," & String.Join(",", Layout(shift).Select(Function(v) If(v = 0, "**", v.ToString("00"))))
    End Function

    ''' <summary>The cell values of Row(, shift), the centre as 0.</summary>
    Public Shared Function Layout(shift As Integer) As Integer()
        Return Enumerable.Range(0, 49).Select(Function(k) If(k = 24, 0, (k * (1 + 3 * (shift \ 99)) + shift) Mod 99 + 1)).ToArray()
    End Function

    Public Shared Function Cells(f As Form1) As NumericUpDown()
        Return Enumerable.Range(1, 49).Select(Function(j) CType(GetType(Form1).GetProperty("NumericUpDown" & j, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f), NumericUpDown)).ToArray()
    End Function

    Public Shared Sub Enter(f As Form1, number As String, values As Integer())
        f.TextBox1.Text = number
        For j = 0 To 48
            Cells(f)(j).Value = values(j)
        Next
    End Sub
End Class
