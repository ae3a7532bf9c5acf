' Maintains a list of bingo card records, where each record is one text line made of a card number
' followed by 49 comma-separated two-digit values, with "**" standing for a zero. Every record is
' held twice: as items of ArrCard_Data and as the CRLF-joined string Card_Data. The add and delete
' handlers check the form's inputs and then update both copies, along with ComboBox1 and the
' window title. DATA_SAVE sorts the list, writes it to BNG7X7.DB and sets Card_Data and
' Saved_Card_Data to the written text. The two quit paths compare those strings to decide whether
' to offer a save.
Option Explicit On

Imports System.ComponentModel
Imports System.Text
Imports System.IO

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "カード削除処理"
    'カード削除処理
    Private Sub カードを削除ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles カードを削除ToolStripMenuItem1.Click, Button3.Click
        Dim CARD_NUM As String, TEXT_SUB As String, TEXT_KAKUNIN As String, YOBIDASHI As String
        Dim I, J As Integer
        Dim EX_Done As Boolean

        ' The trailing comma makes this a whole-field prefix. Card "12" gives "12,", which matches
        ' records starting "12,05,..." but not "123,05,...".
        CARD_NUM = TextBox1.Text & ","

        If (TextBox1.Text = "") Then
            MessageBox.Show("カード番号が記入されていません。", "INFORMATION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            TextBox1.Focus()
            Exit Sub
        End If



        Dim delimiterChars() As Char = {","c}
        Dim str() As String

        For I = 0 To (ArrCard_Data.Count - 1)
            YOBIDASHI = Convert.ToString(ArrCard_Data(I))
            str = YOBIDASHI.Split(delimiterChars)

            If (TextBox1.Text.CompareTo(str(0)) = 0) Then Exit For
        Next

        If I = ArrCard_Data.Count Then
            MessageBox.Show("カード番号が存在しません。", "INFORMATION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            TextBox1.Focus()
            TextBox1.Select(0, TextBox1.Text.Length())
            Exit Sub
        End If


        ' A zero here is stored as "**". This matches the add handler, which turns every ",00"
        ' into ",**".
        If (NumericUpDown25.Value = 0) Then
            TEXT_KAKUNIN = "**"
        Else
            TEXT_KAKUNIN = Format$(NumericUpDown25.Value, "00")
        End If

        ' Joins the 49 values into the same field layout a record uses after its card number, but
        ' with no leading comma. Values 5, 17 and so on give "05,17,...".
        TEXT_SUB = Format$(NumericUpDown1.Value, "00") & "," & Format$(NumericUpDown2.Value, "00") & _
                   "," & Format$(NumericUpDown3.Value, "00") & "," & Format$(NumericUpDown4.Value, "00") & _
                   "," & Format$(NumericUpDown5.Value, "00") & "," & Format$(NumericUpDown6.Value, "00") & _
                   "," & Format$(NumericUpDown7.Value, "00") & "," & Format$(NumericUpDown8.Value, "00") & _
                   "," & Format$(NumericUpDown9.Value, "00") & "," & Format$(NumericUpDown10.Value, "00") & _
                   "," & Format$(NumericUpDown11.Value, "00") & "," & Format$(NumericUpDown12.Value, "00") & _
                   "," & Format$(NumericUpDown13.Value, "00") & "," & Format$(NumericUpDown14.Value, "00") & _
                   "," & Format$(NumericUpDown15.Value, "00") & "," & Format$(NumericUpDown16.Value, "00") & _
                   "," & Format$(NumericUpDown17.Value, "00") & "," & Format$(NumericUpDown18.Value, "00") & _
                   "," & Format$(NumericUpDown19.Value, "00") & "," & Format$(NumericUpDown20.Value, "00") & _
                   "," & Format$(NumericUpDown21.Value, "00") & "," & Format$(NumericUpDown22.Value, "00") & _
                   "," & Format$(NumericUpDown23.Value, "00") & "," & Format$(NumericUpDown24.Value, "00") & _
                   "," & TEXT_KAKUNIN & "," & Format$(NumericUpDown26.Value, "00") & _
                   "," & Format$(NumericUpDown27.Value, "00") & "," & Format$(NumericUpDown28.Value, "00") & _
                   "," & Format$(NumericUpDown29.Value, "00") & "," & Format$(NumericUpDown30.Value, "00") & _
                   "," & Format$(NumericUpDown31.Value, "00") & "," & Format$(NumericUpDown32.Value, "00") & _
                   "," & Format$(NumericUpDown33.Value, "00") & "," & Format$(NumericUpDown34.Value, "00") & _
                   "," & Format$(NumericUpDown35.Value, "00") & "," & Format$(NumericUpDown36.Value, "00") & _
                   "," & Format$(NumericUpDown37.Value, "00") & "," & Format$(NumericUpDown38.Value, "00") & _
                   "," & Format$(NumericUpDown39.Value, "00") & "," & Format$(NumericUpDown40.Value, "00") & _
                   "," & Format$(NumericUpDown41.Value, "00") & "," & Format$(NumericUpDown42.Value, "00") & _
                   "," & Format$(NumericUpDown43.Value, "00") & "," & Format$(NumericUpDown44.Value, "00") & _
                   "," & Format$(NumericUpDown45.Value, "00") & "," & Format$(NumericUpDown46.Value, "00") & _
                   "," & Format$(NumericUpDown47.Value, "00") & "," & Format$(NumericUpDown48.Value, "00") & _
                   "," & Format$(NumericUpDown49.Value, "00")


        ' This search only shows that some card in the text has this sequence, under any card
        ' number. The Contains check below needs the number and the sequence together.
        J = Card_Data.IndexOf(TEXT_SUB, 0)

        ' A negative index means no card in the text has these 49 values.
        If (J < 0) Then
            MessageBox.Show("この番号の並び順のカードが存在しません。", "INFORMATION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            TextBox1.Focus()
            Exit Sub
        End If


        'リスト内にカード番号が存在するかチェック
        EX_Done = ArrCard_Data.Contains(CARD_NUM & TEXT_SUB)

        ' The full record is rebuilt as CARD_NUM & TEXT_SUB, for example "12," & "05,17,..." =
        ' "12,05,17,...". This is the same text the add handler stores as TextBox1.Text & TEXTSUB.
        If EX_Done = True Then
            ArrCard_Data.Remove(CARD_NUM & TEXT_SUB)
        Else
            ' Reached when the card number exists and the sequence exists somewhere, but they do
            ' not belong to the same record.
            MessageBox.Show("カードが存在しません。" & vbCrLf & "[ BNG7X7CDE.EXE ]を再起動してください。", "INFORMATION", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            TextBox1.Focus()
            Exit Sub
        End If

        I = 0
        Dim CARD_COUNT As Integer = 0

        Try

            CARD_COUNT = ArrCard_Data.Count
            Dim sb As New StringBuilder()

            ' The guard is needed because Do...Loop Until runs its body before testing. With an
            ' empty list it would otherwise read item 0.
            If CARD_COUNT > 0 Then
                Do
                    YOBIDASHI = CStr(ArrCard_Data(I))
                    J = YOBIDASHI.IndexOf(CARD_NUM, 0)
                    ' IndexOf returns 0 only when the record begins with CARD_NUM. Records for
                    ' that card number are dropped, and every other record is kept with a CRLF
                    ' after it.
                    If J <> 0 Then
                        sb.Append(YOBIDASHI & vbCrLf)
                    End If
                    I = I + 1

                Loop Until I = CARD_COUNT
            End If

            ' Keeps the card number drop-down in step with the list after the delete.
            ComboBox1.Items.Remove(TextBox1.Text)
            ComboBox1.Text = ""
            ' Only Card_Data changes here. Saved_Card_Data keeps the saved copy, so quitting after
            ' a delete asks whether to save.
            Card_Data = sb.ToString()

        Catch ex As Exception
            MessageBox.Show(ex.Message(), "Error - [ " & Err.Number & " ]", _
                         MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

        ' The title count is taken from the list after the delete, so it drops by one.
        Clear_HYOUJI()
        I = ArrCard_Data.Count
        SE_PLAY()
        Text = "BNG7X7 ビンゴカード データ エディタ [ " & I & "枚 ]"

    End Sub
#End Region

#Region "カード追加処理"
    'カード追加処理
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim TEXTALL, TEXTSUB, YOBIDASHI As String
        Dim I As Integer

        ' The limit is 300 records. An add is refused when 300 or more already exist.
        I = ArrCard_Data.Count

        If (I >= 300) Then
            MessageBox.Show("保存できる枚数を超えました。" & Environment.NewLine & "このデータは保存できません。", _
                "INFORMATION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        If (TextBox1.Text = "") Then
            MessageBox.Show("カード番号が入力されていません。", "INFORMATION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            TextBox1.Focus()
            Exit Sub
        End If

        'カード番号の全角チェック
        If IsZenkaku(TextBox1.Text) Then
            MessageBox.Show("全角文字は使用できません。", "INFORMATION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            TextBox1.Focus()
            TextBox1.Select(0, TextBox1.Text.Length())
            Exit Sub
        End If

        ' Each value gets a leading comma so a duplicate can be found by substring search. Because
        ' every field is a comma followed by two digits, ",05" can only match a whole "05" field.
        TEXTSUB = "," & Format$(NUD_OBJ(0).Value, "00")

        ' Indexes 1 to 48 plus index 0 above make 49 values. Each value is checked against those
        ' already appended before it is added, so two equal values, including two zeros, are
        ' rejected.
        For I = 1 To 48

            If TEXTSUB.IndexOf("," & Format$(NUD_OBJ(I).Value, "00"), 0) >= 0 Then
                MessageBox.Show("同じ番号が存在します。", "INFORMATION", _
                                MessageBoxButtons.OK, MessageBoxIcon.Information)
                NUD_OBJ(I).Focus()
                Exit Sub
            End If

            TEXTSUB = TEXTSUB & "," & Format$(NUD_OBJ(I).Value, "00")
        Next

        ' Zeros are stored as "**", so at most one "**" field can appear, because duplicate zeros
        ' were rejected above.
        TEXTSUB = TEXTSUB.Replace(",00", ",**")

        ' TEXTSUB begins with a comma, so it is searched for in the text of every card regardless
        ' of card number. A card with an identical sequence blocks the add.
        If Card_Data.IndexOf(TEXTSUB, 0) >= 0 Then
            MessageBox.Show("同じ番号の並びのカードが存在します。" & Environment.NewLine & _
                            "登録できません。", _
            "INFORMATION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            NumericUpDown1.Focus()
            Exit Sub

        End If

        'カード番号が同じフリーカードが存在する場合
        'データ削除後、上書きする
        Dim delimiterChars() As Char = {","c}
        Dim str() As String

        ' Looks for an existing record with the same card number. Only the first match is offered
        ' for overwrite, because of Exit For.
        For I = 0 To (ArrCard_Data.Count - 1)
            YOBIDASHI = Convert.ToString(ArrCard_Data(I))
            str = YOBIDASHI.Split(delimiterChars)

            If (TextBox1.Text.CompareTo(str(0)) = 0) Then

                If (MessageBox.Show("同じカード番号が存在します。上書きしますか？", "INFORMATION", _
                                    MessageBoxButtons.YesNo, MessageBoxIcon.Information) <> _
                   Windows.Forms.DialogResult.Yes) Then

                    TextBox1.Focus()
                    TextBox1.Select(0, TextBox1.Text.Length())
                    Exit Sub

                End If

                ' The old entry is removed from the drop-down here because the number is added
                ' back below.
                ComboBox1.Items.Remove(TextBox1.Text)

                'データ一行削除
                ArrCard_Data.RemoveAt(I)
                ' Removes the old record's text from Card_Data so the string and the list both
                ' drop it before the new record is appended.
                Card_Data = Card_Data.Replace(YOBIDASHI, "")

                Exit For

            End If
        Next

        ' Builds the record as the number plus the comma-led values, for example "12" &
        ' ",05,17,**,..." = "12,05,17,**,...".
        TEXTALL = TextBox1.Text & TEXTSUB
        ComboBox1.Items.Add(TextBox1.Text)

        ' Card_Data and ArrCard_Data are updated together so they hold the same records.
        Card_Data = Card_Data & TEXTALL & vbCrLf
        ArrCard_Data.Add(TEXTALL)

        Clear_HYOUJI()

        I = ArrCard_Data.Count

        ' Gives notice once the list reaches the 300-record limit, which the check at the top will
        ' then enforce on the next add.
        If (I >= 300) Then
            MessageBox.Show("保存できる枚数の上限に達しました。", "INFORMATION", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

        SE_PLAY()
        Text = "BNG7X7 ビンゴカード データ エディタ [ " & I & "枚 ]"

    End Sub
#End Region

#Region "上書き保存"
    Private Sub 上書き保存ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 保存ToolStripMenuItem.Click, Button4.Click

        ' Saving rewrites the file in sorted order and resets the change tracking that the quit
        ' handlers use.
        DATA_SAVE()
        SE_PLAY()
        Clear_HYOUJI()
    End Sub
#End Region

    Public Sub DATA_SAVE()

        Dim I, J As Integer

        ' Sorting happens before writing, so the file and the new Card_Data list records in the
        ' list's sort order, not the order they were added.
        ArrCard_Data.Sort()
        I = 0

        J = ArrCard_Data.Count

        Dim sb As New StringBuilder()

        Try

            ' As in the delete handler, the guard keeps the Do loop from reading item 0 of an
            ' empty list. In that case an empty file is written.
            If J > 0 Then

                Do
                    sb.Append(ArrCard_Data(I) & vbCrLf)
                    I = I + 1

                Loop Until I = J

            End If

            ' The relative name resolves against the current working directory. Encoding.Default
            ' writes the text in the system's default encoding.
            File.WriteAllText("BNG7X7.DB", sb.ToString, System.Text.Encoding.Default)
            ' Reached only when the write succeeds. If it fails, Card_Data and Saved_Card_Data
            ' keep their values and the quit prompt still appears.
            Card_Data = sb.ToString()
            ' Saved_Card_Data is the last saved text. Both quit handlers compare it with Card_Data
            ' to decide whether to ask about saving.
            Saved_Card_Data = Card_Data

        Catch ex As Exception
            MessageBox.Show(ex.Message(), "Error - [ " & Err.Number & " ]", _
                         MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try
    End Sub

#Region "終了処理"
    '終了
    Private Sub 終了ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 終了ToolStripMenuItem.Click
        ' A save is offered only when the text differs from the last saved text, either after an
        ' edit or after a failed save.
        If (Saved_Card_Data <> Card_Data) Then
            If MessageBox.Show("データが変更されています。上書き保存しますか？", _
            "上書き確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = _
            Windows.Forms.DialogResult.Yes Then
                DATA_SAVE()
            Else
                ' Choosing No marks the current text as saved, so the Closing handler raised by
                ' Application.Exit does not ask a second time.
                Saved_Card_Data = Card_Data
            End If
        End If

        ' Application.Exit closes the form, which raises Closing. After a save or a No the two
        ' texts are equal there, so Closing asks again only when the save failed.
        Application.Exit()

    End Sub

    '終了時処理
    Private Sub Final_Closing(ByVal Sender As Object, ByVal e As CancelEventArgs) Handles Me.Closing
        ' Answering No closes the program without saving. A failed save leaves the two texts
        ' unequal and cancels the close, so the cards stay in the editor.
        If (Saved_Card_Data <> Card_Data) Then
            ' The question appears only when Card_Data differs from the last saved text.
            If MessageBox.Show("データが変更されています。上書き保存しますか？", _
            "上書き確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = _
            Windows.Forms.DialogResult.Yes Then
                DATA_SAVE()
                e.Cancel = (Saved_Card_Data <> Card_Data)
            End If
        End If

        ' The form closes after this handler and My.Application then ends the program. Calling
        ' Application.Exit here would raise Closing again under Mono, without end.

    End Sub
#End Region

    '効果音再生
    Private Sub SE_PLAY()

        ' Any failure to load or play the sound is shown in a message box instead of stopping the
        ' calling handler.
        Try

            Dim myPlayer As System.Media.SoundPlayer
            Dim st As Stream = My.Resources.Click

            myPlayer = New System.Media.SoundPlayer(st)
            ' PlaySync blocks the UI thread until the click sound ends, and then the player is
            ' disposed.
            myPlayer.PlaySync()
            myPlayer.Dispose()

        Catch ex As Exception
            MessageBox.Show(ex.Message(), "Error - ???[ " & Err.Number & " ]", _
                         MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

    End Sub


#Region "テキストフォーカス時に全文字列を選択"

    ''' <summary>
    ''' Selecting the whole text on focus means the next keystroke replaces the value instead of
    ''' being inserted into it. The same handler is repeated for each of the 49 up-down controls.
    ''' </summary>
    Private Sub NumericUpDown1_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles NumericUpDown1.GotFocus
        NumericUpDown1.Select(0, NumericUpDown1.Text.Length())
    End Sub

    Private Sub NumericUpDown2_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles NumericUpDown2.GotFocus
        NumericUpDown2.Select(0, NumericUpDown2.Text.Length())
    End Sub

    Private Sub NumericUpDown3_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles NumericUpDown3.GotFocus
        NumericUpDown3.Select(0, NumericUpDown3.Text.Length())
    End Sub

    Private Sub NumericUpDown4_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles NumericUpDown4.GotFocus
        NumericUpDown4.Select(0, NumericUpDown4.Text.Length())
    End Sub

    Private Sub NumericUpDown5_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles NumericUpDown5.GotFocus
        NumericUpDown5.Select(0, NumericUpDown5.Text.Length())
    End Sub

    Private Sub NumericUpDown6_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles NumericUpDown6.GotFocus
        NumericUpDown6.Select(0, NumericUpDown6.Text.Length())
    End Sub

    Private Sub NumericUpDown7_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles NumericUpDown7.GotFocus
        NumericUpDown7.Select(0, NumericUpDown7.Text.Length())
    End Sub

    Private Sub NumericUpDown8_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles NumericUpDown8.GotFocus
        NumericUpDown8.Select(0, NumericUpDown8.Text.Length())
    End Sub

    Private Sub NumericUpDown9_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles NumericUpDown9.GotFocus
        NumericUpDown9.Select(0, NumericUpDown9.Text.Length())
    End Sub

    Private Sub NumericUpDown10_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles NumericUpDown10.GotFocus
        NumericUpDown10.Select(0, NumericUpDown10.Text.Length())
    End Sub

    Private Sub NumericUpDown11_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles NumericUpDown11.GotFocus
        NumericUpDown11.Select(0, NumericUpDown11.Text.Length())
    End Sub

    Private Sub NumericUpDown12_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles NumericUpDown12.GotFocus
        NumericUpDown12.Select(0, NumericUpDown12.Text.Length())
    End Sub

    Private Sub NumericUpDown13_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles NumericUpDown13.GotFocus
        NumericUpDown13.Select(0, NumericUpDown13.Text.Length())
    End Sub

    Private Sub NumericUpDown14_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles NumericUpDown14.GotFocus
        NumericUpDown14.Select(0, NumericUpDown14.Text.Length())
    End Sub

    Private Sub NumericUpDown15_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles NumericUpDown15.GotFocus
        NumericUpDown15.Select(0, NumericUpDown15.Text.Length())
    End Sub

    Private Sub NumericUpDown16_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles NumericUpDown16.GotFocus
        NumericUpDown16.Select(0, NumericUpDown16.Text.Length())
    End Sub

    Private Sub NumericUpDown17_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles NumericUpDown17.GotFocus
        NumericUpDown17.Select(0, NumericUpDown17.Text.Length())
    End Sub

    Private Sub NumericUpDown18_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles NumericUpDown18.GotFocus
        NumericUpDown18.Select(0, NumericUpDown18.Text.Length())
    End Sub

    Private Sub NumericUpDown19_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles NumericUpDown19.GotFocus
        NumericUpDown19.Select(0, NumericUpDown19.Text.Length())
    End Sub

    Private Sub NumericUpDown20_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles NumericUpDown20.GotFocus
        NumericUpDown20.Select(0, NumericUpDown20.Text.Length())
    End Sub

    Private Sub NumericUpDown21_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles NumericUpDown21.GotFocus
        NumericUpDown21.Select(0, NumericUpDown21.Text.Length())
    End Sub

    Private Sub NumericUpDown22_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles NumericUpDown22.GotFocus
        NumericUpDown22.Select(0, NumericUpDown22.Text.Length())
    End Sub

    Private Sub NumericUpDown23_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles NumericUpDown23.GotFocus
        NumericUpDown23.Select(0, NumericUpDown23.Text.Length())
    End Sub

    Private Sub NumericUpDown24_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles NumericUpDown24.GotFocus
        NumericUpDown24.Select(0, NumericUpDown24.Text.Length())
    End Sub

    Private Sub NumericUpDown25_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles NumericUpDown25.GotFocus
        NumericUpDown25.Select(0, NumericUpDown25.Text.Length())
    End Sub

    Private Sub NumericUpDown26_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles NumericUpDown26.GotFocus
        NumericUpDown26.Select(0, NumericUpDown26.Text.Length())
    End Sub

    Private Sub NumericUpDown27_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles NumericUpDown27.GotFocus
        NumericUpDown27.Select(0, NumericUpDown27.Text.Length())
    End Sub

    Private Sub NumericUpDown28_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles NumericUpDown28.GotFocus
        NumericUpDown28.Select(0, NumericUpDown28.Text.Length())
    End Sub

    Private Sub NumericUpDown29_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles NumericUpDown29.GotFocus
        NumericUpDown29.Select(0, NumericUpDown29.Text.Length())
    End Sub

    Private Sub NumericUpDown30_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles NumericUpDown30.GotFocus
        NumericUpDown30.Select(0, NumericUpDown30.Text.Length())
    End Sub

    Private Sub NumericUpDown31_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles NumericUpDown31.GotFocus
        NumericUpDown31.Select(0, NumericUpDown31.Text.Length())
    End Sub

    Private Sub NumericUpDown32_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles NumericUpDown32.GotFocus
        NumericUpDown32.Select(0, NumericUpDown32.Text.Length())
    End Sub

    Private Sub NumericUpDown33_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles NumericUpDown33.GotFocus
        NumericUpDown33.Select(0, NumericUpDown33.Text.Length())
    End Sub

    Private Sub NumericUpDown34_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles NumericUpDown34.GotFocus
        NumericUpDown34.Select(0, NumericUpDown34.Text.Length())
    End Sub

    Private Sub NumericUpDown35_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles NumericUpDown35.GotFocus
        NumericUpDown35.Select(0, NumericUpDown35.Text.Length())
    End Sub

    Private Sub NumericUpDown36_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles NumericUpDown36.GotFocus
        NumericUpDown36.Select(0, NumericUpDown36.Text.Length())
    End Sub

    Private Sub NumericUpDown37_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles NumericUpDown37.GotFocus
        NumericUpDown37.Select(0, NumericUpDown37.Text.Length())
    End Sub

    Private Sub NumericUpDown38_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles NumericUpDown38.GotFocus
        NumericUpDown38.Select(0, NumericUpDown38.Text.Length())
    End Sub

    Private Sub NumericUpDown39_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles NumericUpDown39.GotFocus
        NumericUpDown39.Select(0, NumericUpDown39.Text.Length())
    End Sub

    Private Sub NumericUpDown40_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles NumericUpDown40.GotFocus
        NumericUpDown40.Select(0, NumericUpDown40.Text.Length())
    End Sub

    Private Sub NumericUpDown41_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles NumericUpDown41.GotFocus
        NumericUpDown41.Select(0, NumericUpDown41.Text.Length())
    End Sub

    Private Sub NumericUpDown42_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles NumericUpDown42.GotFocus
        NumericUpDown42.Select(0, NumericUpDown42.Text.Length())
    End Sub

    Private Sub NumericUpDown43_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles NumericUpDown43.GotFocus
        NumericUpDown43.Select(0, NumericUpDown43.Text.Length())
    End Sub

    Private Sub NumericUpDown44_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles NumericUpDown44.GotFocus
        NumericUpDown44.Select(0, NumericUpDown44.Text.Length())
    End Sub

    Private Sub NumericUpDown45_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles NumericUpDown45.GotFocus
        NumericUpDown45.Select(0, NumericUpDown45.Text.Length())
    End Sub

    Private Sub NumericUpDown46_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles NumericUpDown46.GotFocus
        NumericUpDown46.Select(0, NumericUpDown46.Text.Length())
    End Sub

    Private Sub NumericUpDown47_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles NumericUpDown47.GotFocus
        NumericUpDown47.Select(0, NumericUpDown47.Text.Length())
    End Sub

    Private Sub NumericUpDown48_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles NumericUpDown48.GotFocus
        NumericUpDown48.Select(0, NumericUpDown48.Text.Length())
    End Sub

    Private Sub NumericUpDown49_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles NumericUpDown49.GotFocus
        NumericUpDown49.Select(0, NumericUpDown49.Text.Length())
    End Sub

#End Region


    ''' <summary>
    ''' Under Shift_JIS each half-width character takes one byte and each full-width character takes
    ''' two. For example, "A1" counts 2 bytes for 2 characters and returns False, while one
    ''' full-width "Ａ" counts 2 bytes for 1 character and returns True.
    ''' </summary>
    Private Function IsZenkaku(ByVal Value As String) As Boolean
        Dim I As Integer = System.Text.Encoding.GetEncoding("Shift_JIS").GetByteCount(Value)
        Return (Len(Value) <> I)
    End Function

End Class
