<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Each test starts the editor on a database text, acts on the form, and then checks the dialogs it
''' raised and the rows in BNG7X7.DB. Parallel runs are turned off because every test reads and
''' writes that same relative file, which DATA_SAVE also writes.
''' </summary>
Public Class Form1Tests
    ' Card 12 comes before card 2, as DATA_SAVE writes them.
    Private Shared ReadOnly Two As String = Session.Row("12") & vbCrLf & Session.Row("2", 49) & vbCrLf
    ''' <summary>
    ''' The count in brackets matches the two rows in Two. The add and delete handlers rewrite the
    ''' title without the version suffix, so later title checks use Contains.
    ''' </summary>
    Private Const Title As String = "BNG7X7 ビンゴカード データ エディタ [ 2枚 ] Ver_0.1.1"

    ''' <summary>
    ''' ReadAllLines drops the CRLF that DATA_SAVE adds after every row, so each element compares
    ''' equal to an unterminated row text.
    ''' </summary>
    Private Shared Function Rows() As String()
        Return File.ReadAllLines("BNG7X7.DB")
    End Function

    <Fact>
    Public Sub StartLoadsEveryCardAndCountsThemInTheTitle()
        ' The list keeps file order, so "12" comes before "2". This is the same string order that
        ' ArrayList.Sort gives when saving.
        Dim s = Session.Run(Two, Sub(f)
                                     Assert.Equal({"12", "2"}, f.ComboBox1.Items.Cast(Of String)())
                                     Assert.Equal(Title, f.Text)
                                 End Sub)
        ' A valid database loads without raising any dialog.
        Assert.Empty(s.Seen)
    End Sub

    <Theory, InlineData(Nothing), InlineData("")>
    Public Sub StartWithoutCardsInformsAndOpensAnEmptyEditor(db As String)
        ' Nothing and an empty string both count as having no cards. In each case exactly one
        ' dialog appears, captioned "Error - File", and the editor stays open with an empty list.
        Dim s = Session.Run(db, Sub(f)
                                    Assert.Empty(f.ComboBox1.Items)
                                    f.Button2.PerformClick()
                                End Sub)
        Assert.Equal({"Error - File"}, s.Captions)
    End Sub

    <Theory>
    <InlineData(",49", "", "Error - Length")>
    <InlineData("1,", ",", "Error - Length")>
    <InlineData(",02,", ",01,", "Error - Index")>
    <InlineData(",02,", ",AB,", "Error - Index")>
    <InlineData(",02,", ",00,", "Error - Index")>
    <InlineData(",02,", ",2,", "Error - Letter")>
    <InlineData(",**,", ",*,", "Error - Letter")>
    <InlineData("1,", "１,", "Error - Letter")>
    Public Sub StartRefusesAMalformedRowAndEnds(part As String, replacement As String, caption As String)
        Dim db = Session.Row("1")
        ' This removes the first occurrence of part and inserts the replacement at the same index.
        ' The result is one valid row with a single malformed spot, and the caption names the
        ' check that rejects it.
        db = db.Remove(db.IndexOf(part), part.Length).Insert(db.IndexOf(part), replacement)
        ' A malformed row ends the program during start, so the form is already disposed when the
        ' action runs.
        Dim s = Session.Run(db, Sub(f) Assert.True(f.IsDisposed))
        Assert.Equal(caption, s.Captions(0))
    End Sub

    <Theory>
    <InlineData("7", "7", 1, "Error - CardNumber(Same)")>
    <InlineData("1", "2", 0, "Error - DATA(SAME)")>
    Public Sub StartRefusesARepeatedCardAndEnds(first As String, second As String, shift As Integer, caption As String)
        ' The first case repeats a card number with a different shift. The second case gives two
        ' different numbers the same shift. Each case raises exactly one dialog.
        Dim s = Session.Run(Session.Row(first) & vbCrLf & Session.Row(second, shift), Sub(f) Assert.True(f.IsDisposed))
        Assert.Equal({caption}, s.Captions)
    End Sub

    <Fact>
    Public Sub PickingACardShowsItsNumberAndCells()
        Session.Run(Two, Sub(f)
                             ' Index 1 is card "2", which Two stores with shift 49, so its cells
                             ' must show that layout.
                             f.ComboBox1.SelectedIndex = 1
                             Assert.Equal("2", f.TextBox1.Text)
                             Assert.Equal(Session.Layout(49), Session.Cells(f).Select(Function(c) CInt(c.Value)))
                         End Sub)
    End Sub

    <Fact>
    Public Sub AddingACardListsItAndSavingWritesItsRow()
        Dim s = Session.Run(Two, Sub(f)
                                     ' Layout 20 is held by neither stored card, so the add goes
                                     ' through with no dialog.
                                     Session.Enter(f, "5", Session.Layout(20))
                                     f.Button1.PerformClick()
                                     Assert.Equal("5", f.ComboBox1.Items(2))
                                     Assert.Contains("[ 3枚 ]", f.Text)
                                     f.Button4.PerformClick()
                                 End Sub)
        Assert.Empty(s.Seen)
        ' After sorting, "5" comes after "12" and "2", so the new card is the third line.
        Assert.Equal(Session.Row("5", 20), Rows()(2))
    End Sub

    <Theory>
    <InlineData("", 20, "カード番号が入力されていません。")>
    <InlineData("５", 20, "全角文字は使用できません。")>
    <InlineData("5", 1, "同じ番号が存在します。")>
    <InlineData("5", 49, "同じ番号の並びのカードが存在します。")>
    <InlineData("5", -1, "保存できる枚数を超えました。")>
    Public Sub AddingRefusesABadCard(number As String, shift As Integer, message As String)
        ' shift 1 repeats a value (cell 2 is set to cell 1's); -1 starts with 300 cards.
        Dim db = If(shift < 0, String.Join(vbCrLf, Enumerable.Range(0, 300).Select(Function(n) Session.Row(CStr(n + 100), n))), Two)
        ' The count is taken before the click, so the check shows that a refused add leaves the
        ' combo list unchanged.
        Dim s = Session.Run(db, Sub(f)
                                    Dim count = f.ComboBox1.Items.Count
                                    ' With shift 49 the layout belongs to card 2, which trips the
                                    ' layout check. With -1, the 300 stored cards trip the limit
                                    ' check first, before any number or layout test.
                                    Session.Enter(f, number, Session.Layout(Math.Abs(shift)))
                                    ' Copying cell 1 into cell 2 makes the repeat check find the
                                    ' same ",NN" already in the running string on its first step.
                                    If shift = 1 Then Session.Cells(f)(1).Value = Session.Cells(f)(0).Value
                                    f.Button1.PerformClick()
                                    Assert.Equal(count, f.ComboBox1.Items.Count)
                                End Sub)
        Assert.Single(s.Seen)
        Assert.StartsWith("INFORMATION|" & message, s.Seen(0))
    End Sub

    <Theory, InlineData(DialogResult.No), InlineData(DialogResult.Yes)>
    Public Sub AddingAShownNumberAgainAsksBeforeOverwriting(answer As DialogResult)
        ' The answer passed to Run is the reply to the overwrite prompt.
        Dim s = Session.Run(Two, Sub(f)
                                     f.ComboBox1.SelectedIndex = 1
                                     Session.Enter(f, "2", Session.Layout(20))
                                     f.Button1.PerformClick()
                                     ' The count stays at 2 either way. Yes removes "2" and adds
                                     ' it back, while No exits before any change.
                                     Assert.Equal(2, f.ComboBox1.Items.Count)
                                     ' The layout that card 2 held is free again only after an overwrite.
                                     Session.Enter(f, "9", Session.Layout(49))
                                     ' Layout 49 is free only if card 2 was overwritten. After No,
                                     ' this add is refused by the layout check.
                                     f.Button1.PerformClick()
                                     f.Button4.PerformClick()
                                 End Sub, answer)
        Assert.Equal("INFORMATION|同じカード番号が存在します。上書きしますか？", s.Seen(0))
        If answer = DialogResult.Yes Then
            Assert.Single(s.Seen)
            ' The saved rows come out sorted as strings: "12", "2", "9".
            Assert.Equal({Session.Row("12"), Session.Row("2", 20), Session.Row("9", 49)}, Rows())
        Else
            Assert.Equal({Session.Row("12"), Session.Row("2", 49)}, Rows())
        End If
    End Sub

    <Fact>
    Public Sub DeletingAShownCardRemovesIt()
        Dim s = Session.Run(Two, Sub(f)
                                     ' Picking card 12 fills in its number and all 49 cells, so
                                     ' the delete's match on the full row succeeds.
                                     f.ComboBox1.SelectedIndex = 0
                                     f.カードを削除ToolStripMenuItem1.PerformClick()
                                     Assert.Equal({"2"}, f.ComboBox1.Items.Cast(Of String)())
                                     Assert.Contains("[ 1枚 ]", f.Text)
                                     f.Button4.PerformClick()
                                 End Sub)
        Assert.Empty(s.Seen)
        Assert.Equal({Session.Row("2", 49)}, Rows())
    End Sub

    ''' <summary>
    ''' "12" with layout 20 fails the layout search. "12" with layout 49 finds the layout, but under
    ''' card 2, so the Contains check fails.
    ''' </summary>
    <Theory>
    <InlineData("", 0, "カード番号が記入されていません。")>
    <InlineData("99", 0, "カード番号が存在しません。")>
    <InlineData("12", 20, "この番号の並び順のカードが存在しません。")>
    <InlineData("12", 49, "カードが存在しません。")>
    Public Sub DeletingRefusesACardThatIsNotStored(number As String, shift As Integer, message As String)
        Dim s = Session.Run(Two, Sub(f)
                                     Session.Enter(f, number, Session.Layout(shift))
                                     ' Button3 shares the delete handler with the menu item.
                                     f.Button3.PerformClick()
                                     Assert.Equal(2, f.ComboBox1.Items.Count)
                                 End Sub)
        Assert.Single(s.Seen)
        Assert.StartsWith("INFORMATION|" & message, s.Seen(0))
    End Sub

    <Fact>
    Public Sub ClearingEmptiesTheNumberAndResetsTheCells()
        Session.Run(Two, Sub(f)
                             f.ComboBox1.SelectedIndex = 0
                             f.表示をクリアToolStripMenuItem1.PerformClick()
                             Assert.Equal("", f.TextBox1.Text)
                             ' After clearing, every cell reads 1 except index 24, the 25th cell.
                             ' That cell reads 0, the value that is stored as "**".
                             Assert.Equal(Enumerable.Range(0, 49).Select(Function(j) If(j = 24, 0, 1)), Session.Cells(f).Select(Function(c) CInt(c.Value)))
                         End Sub)
    End Sub

    <Theory, InlineData(DialogResult.No), InlineData(DialogResult.Yes)>
    Public Sub NewDiscardsEveryCardAfterAYes(answer As DialogResult)
        ' The confirmation is captioned "確 認". Only Yes empties the list and drops the count from
        ' the title.
        Dim s = Session.Run(Two, Sub(f)
                                     f.新規作成ToolStripMenuItem.PerformClick()
                                     If answer = DialogResult.Yes Then
                                         Assert.Empty(f.ComboBox1.Items)
                                         Assert.Equal("BNG7X7CDE - Ver_0.1.1", f.Text)
                                     Else
                                         Assert.Equal(2, f.ComboBox1.Items.Count)
                                         Assert.Equal(Title, f.Text)
                                     End If
                                 End Sub, answer)
        Assert.Equal({"確 認"}, s.Captions)
    End Sub

    <Fact>
    Public Sub SavingWritesTheRowsSorted()
        ' The rows start unsorted. Saving sorts them, so "12" is written before "2".
        Session.Run(Session.Row("2", 49) & vbCrLf & Session.Row("12"), Sub(f) f.保存ToolStripMenuItem.PerformClick())
        Assert.Equal({Session.Row("12"), Session.Row("2", 49)}, Rows())
    End Sub

    <Theory>
    <InlineData(True, DialogResult.Yes, True)>
    <InlineData(True, DialogResult.No, True)>
    <InlineData(False, DialogResult.Yes, True)>
    <InlineData(False, DialogResult.Yes, False)>
    Public Sub QuittingAfterAChangeAsksWhetherToSave(menu As Boolean, answer As DialogResult, writable As Boolean)
        ' Adding card 5 makes Card_Data differ from the saved copy, so both quit paths ask about
        ' saving.
        Dim s = Session.Run(Two, Sub(f)
                                     Session.Enter(f, "5", Session.Layout(20))
                                     f.Button1.PerformClick()
                                     ' A directory with the file's name makes File.WriteAllText
                                     ' throw. DATA_SAVE catches the error, the saved copy stays
                                     ' stale, and Closing cancels.
                                     If Not writable Then File.Delete("BNG7X7.DB") : Directory.CreateDirectory("BNG7X7.DB")
                                     If menu Then f.終了ToolStripMenuItem.PerformClick() Else f.Close()
                                     ' A failed save keeps the editor open with all its cards.
                                     Assert.Equal(writable, f.IsDisposed)
                                     If Not writable Then Assert.Equal(3, f.ComboBox1.Items.Count)
                                 End Sub, answer)
        ' Only the first caption is checked, because a failed save adds an error dialog after it.
        Assert.Equal("上書き確認", s.Captions(0))
        ' Yes writes three rows. No leaves the file as it was loaded, with two rows.
        If writable Then Assert.Equal(If(answer = DialogResult.Yes, 3, 2), Rows().Length)
    End Sub

    <Fact>
    Public Sub TheGridIsFramedAndAFocusedCellSelectsItsText()
        Session.Run(Two, Sub(f)
                             Using b As New Drawing.Bitmap(f.Width, f.Height)
                                 f.DrawToBitmap(b, New Drawing.Rectangle(0, 0, f.Width, f.Height))
                                 ' The drawn form is checked at four fixed points, two expected
                                 ' white and two expected gray.
                                 For Each p In {New Drawing.Point(100, 50), New Drawing.Point(21, 200)}
                                     Assert.Equal(Drawing.Color.White.ToArgb(), b.GetPixel(p.X, p.Y).ToArgb())
                                 Next
                                 For Each p In {New Drawing.Point(100, 325), New Drawing.Point(357, 200)}
                                     Assert.Equal(Drawing.Color.Gray.ToArgb(), b.GetPixel(p.X, p.Y).ToArgb())
                                 Next
                             End Using
                             Dim cell = Session.Cells(f)(30)
                             ' A value of 57 gives two-digit text, so a full selection after focus
                             ' has length 2.
                             cell.Value = 57
                             cell.Focus()
                             ' Pending messages are processed here so that the focus handler has
                             ' run before the selection is read.
                             Application.DoEvents()
                             ' The selection length is read through reflection from the non-public
                             ' txtView field of UpDownBase.
                             Dim box = CType(GetType(UpDownBase).GetField("txtView", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(cell), TextBox)
                             Assert.Equal(2, box.SelectionLength)
                         End Sub)
    End Sub
End Class
