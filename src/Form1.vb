' Reads the card file BNG7X7.DB when the form loads and stops at the first bad line. Each line is
' a card number followed by 49 two-character cells of a 7x7 grid, and a line is bad if it is
' malformed, reuses a card number or repeats an earlier card's cells. Each accepted line is kept
' in three places that stay in step: it is appended to Card_Data for duplicate searches, stored
' raw in ArrCard_Data, and its card number is added to ComboBox1 in the same order. Form1_Load
' then gathers the 49 grid controls into NUD_OBJ, which ComboBox1_SelectedIndexChanged and
' Clear_HYOUJI both index, so those handlers rely on the load having run. Choosing a card number
' copies that card's cells into the grid, and the new-data command empties every stored card and
' the display without writing the file.
Imports System.Text
Imports System.IO

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every accepted line, each followed by Environment.NewLine; searched with IndexOf to find a
    ''' card whose 49 cells repeat an earlier one.
    ''' </summary>
    Private Card_Data As String = String.Empty
    ''' <summary>
    ''' Copy of Card_Data taken once the load passes the IsZenkaku check; the new-data command and
    ''' the bad-cell exit keep it equal to Card_Data.
    ''' </summary>
    Private Saved_Card_Data As String

    ''' <summary>
    ''' 49 slots (indexes 0 to 48); slot j holds NumericUpDown(j + 1) and shows field j + 1 of a
    ''' card line. Declared As Object, so the .Value uses on it are late-bound.
    ''' </summary>
    Private NUD_OBJ(48) As Object
    ''' <summary>
    ''' Raw accepted lines, added in the same order as ComboBox1 items; searched by card number when
    ''' a card is chosen.
    ''' </summary>
    Private ArrCard_Data As New ArrayList

    ''' <summary>
    ''' Shows the chosen card number and takes focus after each action.
    ''' </summary>
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Grid cells, gathered in numeric order into NUD_OBJ at the end of Form1_Load.
    ''' </summary>
    Friend WithEvents NumericUpDown1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown5 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown6 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown7 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown8 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown9 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown10 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown11 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown12 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown13 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown14 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown15 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown16 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown17 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown18 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown19 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown20 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown21 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown22 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown23 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown24 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown25 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown26 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown27 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown28 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown29 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown30 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown31 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown32 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown33 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown34 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown35 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown36 As System.Windows.Forms.NumericUpDown


    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The FileInfo is only queried for Length after File.Exists has passed.
        Dim fi As New IO.FileInfo("BNG7X7.DB")
        Me.BackColor = Color.FromArgb(180, 200, 255)

        Try
            If IO.File.Exists("BNG7X7.DB") = False Then
                MessageBox.Show("[ BNG7X7.DB ]ファイルが見つかりません。（または、中身が空です。）" & Environment.NewLine _
                                & "データを作成してから保存してください。" & Environment.NewLine _
                                & "カード１枚以上のデータが保存されていないと「BNG7X7.EXE」で、エラーが出ます。" _
                                , "Error - File", MessageBoxButtons.OK, MessageBoxIcon.Information)
                ' Skips reading but still jumps to ERROR1, so the grid controls are registered and
                ' the editor can be used with no file.
                GoTo ERROR1
            End If
            If fi.Length = 0 Then
                MessageBox.Show("[ BNG7X7.DB ]ファイルの中身が空です。" & Environment.NewLine _
                                & "データを作成してから保存してください。" & Environment.NewLine _
                                & "カード１枚以上のデータが保存されていないと「BNG7X7.EXE」で、エラーが出ます。" _
                                , "Error - File", MessageBoxButtons.OK, MessageBoxIcon.Information)
                GoTo ERROR1
            End If

            '\お試しチェック 2020/07/14
            Dim stream As System.IO.FileStream = System.IO.File.Open("BNG7X7.DB", System.IO.FileMode.Open, System.IO.FileAccess.Read)
            ' Decodes with Encoding.Default, so the file must be in the encoding that property
            ' gives on the running system.
            Dim sr As New System.IO.StreamReader(stream, System.Text.Encoding.Default)
            Dim line As String
            Dim lineNumber As Integer
            Dim Card_Numbers As String = String.Empty

            Dim Dt() As String
            Dim seps() As Char = {","c}

            Dim Layout_Text As String
            Dim Field_Text As String
            Dim Value As Integer
            Dim Index As Integer
            Dim IsFileDelete As Boolean = False
            '/

            lineNumber = 0
            Do
                line = sr.ReadLine()
                ' A valid line splits into exactly 50 fields: the card number in Dt(0) and the 49
                ' cells in Dt(1) to Dt(49).
                Dt = line.Split(seps)

                ' Split always returns at least one element, so Dt(0) can be read here even when
                ' the length test fails.
                If Dt.Length <> 50 Or Dt(0) = "" Then   '//////////////////////
                    MessageBox.Show("規定外のデータが含まれています。" & Environment.NewLine _
                                    & "[ BNG7X7.DB ]ファイルを削除してから起動し、新規にファイルを作り直してください。" & Environment.NewLine _
                                    & "" & Environment.NewLine _
                                    & "終了します。" _
                                    , "Error - Length", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    ' Each rejection sets IsFileDelete and leaves the loop; the lines read so far
                    ' stay loaded, but the form exits after the loop.
                    IsFileDelete = True
                    Exit Do
                End If

                ' Card_Numbers holds each accepted card number followed by a comma and a line
                ' break; a hit after a line break, or at the start, stops the load as a repeated
                ' card number, so card 2 is not found in the tail of card 12.
                Index = (Environment.NewLine & Card_Numbers).IndexOf(Environment.NewLine & Dt(0) + ",")
                If Index >= 0 Then       '//////////////////////
                    ' Row numbers in messages are 1-based (lineNumber + 1), and column numbers
                    ' count the card number as column 1, so cell i is reported as column i + 1.
                    MessageBox.Show("規定外のデータが含まれています。 ( Row : " & lineNumber + 1 & " - " & Dt(0) & " )" & Environment.NewLine _
                                    & "[ BNG7X7.DB ]ファイルを削除してから起動し、新規にファイルを作り直してください。" & Environment.NewLine _
                                    & "" & Environment.NewLine _
                                    & "終了します。" _
                                    , "Error - CardNumber(Same)", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    IsFileDelete = True
                    Exit Do
                End If
                Card_Numbers &= Dt(0) & "," & Environment.NewLine
                '/
                Layout_Text = String.Empty
                ' Cell 25 (i = 25) is the centre of the 7x7 grid, 13th of the 49 cells in 0-based
                ' row-major order plus the card-number field; it gets its own rules below.
                For i As Integer = 1 To 49									'\Upper Limitation : 49 Numbers
                                                                            '\データ形式チェック 2020/06/18
                    Field_Text = "," & Dt(i)
                    ' Layout_Text collects ",xx" for each cell already checked, so a hit means this
                    ' value repeats earlier in the same card. Example: after "05" and "12",
                    ' Layout_Text is ",05,12"; a third cell "12" finds ",12" at index 3.
                    Index = Layout_Text.IndexOf(Field_Text)
                    If Index >= 0 Then       '//////////////////////
                        MessageBox.Show("規定外のデータが含まれています。( R: " & lineNumber + 1 & " / C: " & i + 1 & " )" & Environment.NewLine _
                                        & "[ BNG7X7.DB ]ファイルを削除してから起動し、新規にファイルを作り直してください。" & Environment.NewLine _
                                        & "" & Environment.NewLine _
                                        & "終了します。" _
                                        , "Error - Index", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        IsFileDelete = True
                        Exit Do
                    End If
                    ' The centre cell may be "**" as well as a two-digit number; "**" skips
                    ' parsing and the range check, but it still goes through the repeat check
                    ' above.
                    If i = 25 Then     'データ内容チェック
                        If Dt(i).Length <> 2 Then
                            MessageBox.Show("規定外のデータが含まれています。( R: " & lineNumber + 1 & " / C: " & i + 1 & " )" & Environment.NewLine _
                                            & "[ BNG7X7.DB ]ファイルを削除してから起動し、新規にファイルを作り直してください。" & Environment.NewLine _
                                            & "" & Environment.NewLine _
                                            & "終了します。" _
                                            , "Error - Letter", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            IsFileDelete = True
                            Exit Do
                        End If
                        If Dt(i) <> "**" Then
                            Try
                                ' Value is only used after a successful parse; a failed parse
                                ' leaves the loop before the range check.
                                Value = Int32.Parse(Dt(i))
                            Catch ex As Exception
                                MessageBox.Show(ex.Message & " ( R: " & lineNumber + 1 & " / C: " & i + 1 & " )" & Environment.NewLine _
                                                & "[ BNG7X7.DB ]ファイルを削除してから起動し、新規にファイルを作り直してください。" & Environment.NewLine _
                                                & "" & Environment.NewLine _
                                                & "終了します。" _
                                                , "Error - Index", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                IsFileDelete = True
                                Exit Do
                            End Try
                            ' Both sides of Or are evaluated, which is harmless here; "00" parses
                            ' to 0 and is rejected, so 0 never enters the file as a cell.
                            If Value < 1 Or Value > 99 Then
                                MessageBox.Show("規定外のデータが含まれています。( R: " & lineNumber + 1 & " / C: " & i + 1 & " )" & Environment.NewLine _
                                                & "[ BNG7X7.DB ]ファイルを削除してから起動し、新規にファイルを作り直してください。" & Environment.NewLine _
                                                & "" & Environment.NewLine _
                                                & "終了します。" _
                                                , "Error - Index", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                IsFileDelete = True
                                Exit Do
                            End If
                        End If
                    Else
                        ' Every other cell must be exactly two characters that parse to 1 to 99.
                        ' For example, "07" passes as 7, "7" fails the length test, and "00" fails
                        ' the range test.
                        If Dt(i).Length <> 2 Then
                            MessageBox.Show("規定外のデータが含まれています。( R: " & lineNumber + 1 & " / C: " & i + 1 & " )" & Environment.NewLine _
                                            & "[ BNG7X7.DB ]ファイルを削除してから起動し、新規にファイルを作り直してください。" & Environment.NewLine _
                                            & "" & Environment.NewLine _
                                            & "終了します。" _
                                            , "Error - Letter", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            IsFileDelete = True
                            Exit Do
                        End If
                        Try
                            Value = Int32.Parse(Dt(i))
                        Catch ex As Exception
                            MessageBox.Show(ex.Message & " ( R: " & lineNumber + 1 & " / C: " & i + 1 & " )" & Environment.NewLine _
                                            & "[ BNG7X7.DB ]ファイルを削除してから起動し、新規にファイルを作り直してください。" & Environment.NewLine _
                                            & "" & Environment.NewLine _
                                            & "終了します。" _
                                            , "Error - Index", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            IsFileDelete = True
                            Exit Do
                        End Try
                        If Value < 1 Or Value > 99 Then
                            MessageBox.Show("規定外のデータが含まれています。( R: " & lineNumber + 1 & " / C: " & i + 1 & " )" & Environment.NewLine _
                                            & "[ BNG7X7.DB ]ファイルを削除してから起動し、新規にファイルを作り直してください。" & Environment.NewLine _
                                            & "" & Environment.NewLine _
                                            & "終了します。" _
                                            , "Error - Index", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            IsFileDelete = True
                            Exit Do
                        End If
                    End If
                    ' The cell is added only after all its checks, so it is never compared with
                    ' itself.
                    Layout_Text &= Field_Text
                Next
                '/
                Index = Card_Data.IndexOf(Layout_Text)
                If Index >= 0 Then       '//////////////////////
                    MessageBox.Show("規定外のデータが含まれています。 ( Row : " & lineNumber + 1 & ")" & Environment.NewLine _
                                    & "[ BNG7X7.DB ]ファイルを削除してから起動し、新規にファイルを作り直してください。" & Environment.NewLine _
                                    & "" & Environment.NewLine _
                                    & "終了します。" _
                                    , "Error - DATA(SAME)", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    IsFileDelete = True
                    Exit Do
                End If
                '\Card_Data (Include Carriage Return)
                Card_Data &= line & Environment.NewLine
                '/
                '\ComboBox1
                ComboBox1.Items.Add(Dt(0))
                '/
                '\ArrayList
                ArrCard_Data.Add(line)
                '/
                lineNumber += 1
            Loop While sr.Peek() >= 0 And lineNumber < 300          '\Upper Limitation : 300 Cards
            sr.Close()
            stream.Close()
            '/

            If IsZenkaku(Card_Data) = True Then
                MessageBox.Show("入力文字列の形式が正しくありません。" & Environment.NewLine & _
                                "[ BNG7X7データエディタ ]で、新規にファイルを作り直してください。" & Environment.NewLine & _
                                "" & Environment.NewLine & _
                                "終了します。" _
                                , "Error - Letter", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Application.Exit()
                Exit Sub
            End If
            ' Saved_Card_Data is set only when the IsZenkaku check passed; 新規作成 clears both
            ' strings together.
            Saved_Card_Data = Card_Data  '\Card_Data takes a MIRROR IMAGE -> Saved_Card_Data -> OK or NG Data!

            ' Application.Exit does not stop this method, so the title update and the ERROR1 block
            ' still run afterwards.
            If IsFileDelete = True Then
                Application.Exit()
            End If

            ' lineNumber is reused here as the number of loaded cards shown in the title.
            lineNumber = ArrCard_Data.Count
            Me.Text = "BNG7X7 ビンゴカード データ エディタ [ " & lineNumber & "枚 ] Ver_0.1.1"
            '/
        Catch ex As Exception
            ' Any unexpected exception during reading lands here; control then falls through to
            ' ERROR1, so the controls are still registered.
            MessageBox.Show(ex.Message, "Error - [ " & Err.Number & " ]", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        '/

ERROR1:
        '\OBJ_RESERVE
        NUD_OBJ(0) = NumericUpDown1
        NUD_OBJ(1) = NumericUpDown2
        NUD_OBJ(2) = NumericUpDown3
        NUD_OBJ(3) = NumericUpDown4
        NUD_OBJ(4) = NumericUpDown5
        NUD_OBJ(5) = NumericUpDown6
        NUD_OBJ(6) = NumericUpDown7
        NUD_OBJ(7) = NumericUpDown8
        NUD_OBJ(8) = NumericUpDown9
        NUD_OBJ(9) = NumericUpDown10
        NUD_OBJ(10) = NumericUpDown11
        NUD_OBJ(11) = NumericUpDown12
        NUD_OBJ(12) = NumericUpDown13
        NUD_OBJ(13) = NumericUpDown14
        NUD_OBJ(14) = NumericUpDown15
        NUD_OBJ(15) = NumericUpDown16
        NUD_OBJ(16) = NumericUpDown17
        NUD_OBJ(17) = NumericUpDown18
        NUD_OBJ(18) = NumericUpDown19
        NUD_OBJ(19) = NumericUpDown20
        NUD_OBJ(20) = NumericUpDown21
        NUD_OBJ(21) = NumericUpDown22
        NUD_OBJ(22) = NumericUpDown23
        NUD_OBJ(23) = NumericUpDown24
        NUD_OBJ(24) = NumericUpDown25
        NUD_OBJ(25) = NumericUpDown26
        NUD_OBJ(26) = NumericUpDown27
        NUD_OBJ(27) = NumericUpDown28
        NUD_OBJ(28) = NumericUpDown29
        NUD_OBJ(29) = NumericUpDown30
        NUD_OBJ(30) = NumericUpDown31
        NUD_OBJ(31) = NumericUpDown32
        NUD_OBJ(32) = NumericUpDown33
        NUD_OBJ(33) = NumericUpDown34
        NUD_OBJ(34) = NumericUpDown35
        NUD_OBJ(35) = NumericUpDown36
        NUD_OBJ(36) = NumericUpDown37
        NUD_OBJ(37) = NumericUpDown38
        NUD_OBJ(38) = NumericUpDown39
        NUD_OBJ(39) = NumericUpDown40
        NUD_OBJ(40) = NumericUpDown41
        NUD_OBJ(41) = NumericUpDown42
        NUD_OBJ(42) = NumericUpDown43
        NUD_OBJ(43) = NumericUpDown44
        NUD_OBJ(44) = NumericUpDown45
        NUD_OBJ(45) = NumericUpDown46
        NUD_OBJ(46) = NumericUpDown47
        NUD_OBJ(47) = NumericUpDown48
        ' NumericUpDown25, in slot 24, is the centre cell that Clear_HYOUJI sets to 0.
        NUD_OBJ(48) = NumericUpDown49
        '/

        TextBox1.Focus()
    End Sub   'Form

    Private Sub Form1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        ' Draws light top and left edges and gray bottom and right edges of a frame spanning
        ' (21,50) to (357,325); it is redrawn on every Paint.
        e.Graphics.DrawLine(Pens.White, 21, 50, 357, 50)
        e.Graphics.DrawLine(Pens.White, 21, 50, 21, 325)
        e.Graphics.DrawLine(Pens.Gray, 22, 325, 357, 325)
        e.Graphics.DrawLine(Pens.Gray, 357, 50, 357, 325)
    End Sub

    ''' <summary>
    ''' Finds the line whose card number equals the selected text, checks it, and loads its 49 cells
    ''' into the grid through NUD_OBJ.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        Dim i As Integer = 0
        Dim Row_Data As String = String.Empty
        Dim seps() As Char = {","c}

        Dim Dt() As String

        ' Removing the selected number from Items (delete, overwrite, new) raises this event
        ' with no item chosen; there is nothing to show then.
        If ComboBox1.SelectedIndex < 0 Then Exit Sub
        Try
            ' A linear search over ArrCard_Data comparing field 0 with ComboBox1.Text through
            ' String.CompareTo.
            For i = 0 To ArrCard_Data.Count - 1
                Row_Data = Convert.ToString(ArrCard_Data(i))
                Dt = Row_Data.Split(seps)
                If ComboBox1.Text.CompareTo(Dt(0)) = 0 Then
                    Exit For
                End If
            Next
            ' A VB For loop that runs to completion leaves i equal to Count, so i >= Count means
            ' no line carried the selected card number. In that case Row_Data holds the last
            ' line and must not be shown.
            If i >= ArrCard_Data.Count Then
                MessageBox.Show("カードが存在しません。" & vbCrLf & _
                                "[ BNG7X7CDE.EXE ]を再起動してください。" _
                                , "INFORMATION", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                TextBox1.Focus()
                Exit Sub
            End If

            ' Re-splits the matched line, because Dt holds whichever line the loop split last.
            Dt = Row_Data.Split(seps)
            TextBox1.Text = ComboBox1.Text
            ' Field j + 1 goes to NUD_OBJ(j); for example, field 25 ("**" or a number) goes to
            ' slot 24, the centre control.
            For j As Integer = 0 To 48
                ' A free centre "**" becomes "00", so the centre control shows 0, the same value
                ' Clear_HYOUJI gives it.
                If Dt(j + 1) = "**" Then
                    Dt(j + 1) = "00"
                End If
                ' Only the centre (j = 24) may be 0; any other cell that converts to 0 ends the
                ' application.
                If j <> 24 Then     'データ内容チェック
                    '\ データエラーチェック : Int32へ変換後、Value = 0 は規定外と判断
                    i = Convert.ToInt32(Dt(j + 1))
                    If i = 0 Then
                        MessageBox.Show("規定外のデータが含まれています。 ( Column : " & j + 1 & " - [ " & Dt(j + 1) & " ])" & Environment.NewLine _
                                        & "[ BNG7X7.DB ]ファイルを削除してから起動し、新規にファイルを作り直してください。" & Environment.NewLine _
                                        & "" & Environment.NewLine _
                                        & "終了します。" _
                                        , "Error - Int")
                        ' Makes Saved_Card_Data equal to Card_Data again before exiting, the same
                        ' pairing the load sets up.
                        Saved_Card_Data = Card_Data
                        Application.Exit()
                    End If
                    '/
                End If
                ' A value outside the control's Minimum to Maximum range throws, and the Catch
                ' below reports it, leaving the remaining cells unchanged.
                NUD_OBJ(j).Value = Convert.ToInt32(Dt(j + 1))
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error - [ " & Err.Number & " ]", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        ' SE_PLAY runs after every selection, including one that ended in the Catch.
        SE_PLAY()
        TextBox1.Focus()
    End Sub

    ''' <summary>
    ''' Shared by Button2 and the menu item; resets the grid and card-number box but leaves the
    ''' loaded cards untouched.
    ''' </summary>
    Private Sub 表示をクリアToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click, 表示をクリアToolStripMenuItem1.Click
        Clear_HYOUJI()
        SE_PLAY()
    End Sub

    '\＊＊＊定型文 : 必ず変更箇所が２か所あります。 ( CTRL + F : *** < Clear_HYOUJI()のあるMODULE名で検索（上書きの為 >
    'Private定数用 テキストボックスのカード番号表示をクリアします｡ 2020/07/13
    '＊＊＊

    Private Sub 新規作成ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 新規作成ToolStripMenuItem.Click
        ' Clears the memory copies only; BNG7X7.DB changes only when the user saves over it.
        Try
            ' Button2 (No) is the default, so pressing Enter keeps the data.
            If MessageBox.Show("現在のデータをすべて破棄します。よろしいですか？" & Environment.NewLine _
                               & "[ BNG7X7.DB ]ファイルも変更するには、上書き保存してください。", "確 認", _
                MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
                MessageBoxDefaultButton.Button2) = DialogResult.No Then
                Exit Sub
            End If

            ' Clearing Items raises SelectedIndexChanged with no selection, which that handler
            ' ignores.
            ComboBox1.Items.Clear()
            ComboBox1.Text = ""
            ArrCard_Data.Clear()
            Card_Data = ""
            Saved_Card_Data = ""
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error - [ " & Err.Number & " ]", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        ' Runs only after the user confirmed, since No leaves through Exit Sub inside the Try.
        Clear_HYOUJI()
        SE_PLAY()
        ' With no cards loaded, the title drops the card count.
        Me.Text = "BNG7X7CDE - Ver_0.1.1"
    End Sub

    ''' <summary>
    ''' Needs NUD_OBJ filled by Form1_Load. Before that the slots are Nothing, the late-bound .Value
    ''' throws, and the Catch reports the error.
    ''' </summary>
    Sub Clear_HYOUJI()
        Try
            TextBox1.Clear()
            For i As Integer = 0 To 48
                ' Every cell is reset to 1, the lowest value a saved non-centre cell may hold.
                NUD_OBJ(i).Value = 1
            Next
            ' Overrides slot 24's 1 so the centre shows 0, the same value a "**" centre is loaded
            ' as.
            NumericUpDown25.Value = 0

            TextBox1.Focus()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error - [ " & Err.Number & " ]", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    '＊＊＊

End Class   'Form
