Namespace CS
    ''' <summary>
    ''' A Module cannot be instantiated. Its members are called through the module name, or directly
    ''' where ComShare.CS is imported.
    ''' </summary>
    Public Module InputCharTypeExtend

        ''' <summary>
        ''' Maps one message code to its fixed Japanese text. The text comes back unformatted: ***
        ''' and {0}-style markers stay in place for filling elsewhere. It is an extension, so clsMsg
        ''' calls it as code.ToMessage().
        ''' </summary>
        <System.Runtime.CompilerServices.Extension>
        Public Function ToMessage(e As clsMsg.メッセージID) As String
            ' Case lines are tested from top to bottom and the first match returns. A second Case
            ' for a code already listed above would never be reached.
            Select Case e
                Case clsMsg.メッセージID.Msg0001 : Return "***を入力してください。"
                ' The marker takes the item that was entered. The sentence reports a value already
                ' stored, so it fits a check that has just found a matching record.
                Case clsMsg.メッセージID.Msg0002 : Return "入力された***は既に登録されています。"
                ' A bare question with no marker and no line break. The wording asks for a yes or
                ' no answer, as do all the texts below that end in よろしいですか？ or ～ますか？.
                Case clsMsg.メッセージID.Msg0003 : Return "パスワードを設定しますか？"
                ' The ２ is a full-width digit written into the text. Nothing is filled in, so the
                ' count of two passwords is fixed wording.
                Case clsMsg.メッセージID.Msg0004 : Return "入力した２つのパスワードが異なっています。"
                ' Same pattern as Msg0001 with 選択 (select) in place of 入力 (enter). It suits lists
                ' and check boxes, while Msg0001 suits typed fields.
                Case clsMsg.メッセージID.Msg0005 : Return "***を選択してください。"
                ' A line ending in & _ continues the Return onto the next line. The vbCrLf between
                ' the parts is the only line break the user sees, so each part shows as one line.
                Case clsMsg.メッセージID.Msg0006 : Return "指定したファイルが使用中です。" & vbCrLf & _
                                                          "データの書き出しを中断します。"
                ' Fixed text with no marker. The template file's name is not part of the message,
                ' so the dialog cannot say which file is missing.
                Case clsMsg.メッセージID.Msg0007 : Return "雛形ファイルがありません。"
                ' The marker takes the length limit. For example, filling it with 20 gives
                ' 20文字以内で入力してください。. MSg0183 returns identical text, and Msg0136 says 以下 in place
                ' of 以内.
                Case clsMsg.メッセージID.Msg0008 : Return "***文字以内で入力してください。"
                ' Inside a Visual Basic string, "" stands for one double quote, so the dialog
                ' shows ダブルコーテーション(") with a single quote mark. This list includes the double
                ' quote. Msg0046 is the same list without it.
                Case clsMsg.メッセージID.Msg0009 : Return "次の文字は登録できません。：コロン(:)、円記号(\)、スラッシュ(/)、疑問符(?)、アスタリスク(*)、ダブルコーテーション("")、左アングルブラケット(<)、右アングルブラケット(>)、パイプライン(|)"
                ' The ' sits inside a string literal, so Visual Basic reads it as text and not as
                ' the start of a comment. The marker before に takes the field name.
                Case clsMsg.メッセージID.Msg0011 : Return "***にシングルクォーテーション(')を使わないでください。"
                ' A confirmation with no marker. Msg0014 and Msg0261 have the same shape and name
                ' a different screen to return to.
                Case clsMsg.メッセージID.Msg0012 : Return "登録をせずにメニューに戻ります。よろしいですか？"
                ' Resets every unit to unset. The scope is fixed in the text, so there is no
                ' marker for a unit name.
                Case clsMsg.メッセージID.Msg0013 : Return "全単元を未設定に戻します。よろしいですか？"
                ' Same wording as Msg0012 except the destination, which here is the summary sheet.
                Case clsMsg.メッセージID.Msg0014 : Return "登録せずに集計表に戻ります。よろしいですか？"
                ' The second line warns that children whose names were erased lose their score
                ' data too.
                Case clsMsg.メッセージID.Msg0015 : Return "クラス情報の変更データを登録します。よろしいですか？" & vbCrLf & _
                                                          "(名前を消した児童は得点データも消えてしまいます。)"
                ' Two lines: the fault, then an example of it (text typed into a numeric field).
                ' The example is fixed text and is shown whatever field actually failed.
                Case clsMsg.メッセージID.Msg0016 : Return "このフィールドに入力した値が正しくありません。" & vbCrLf & _
                                                          "たとえば、数値型のフィールドに文字列を入力しました。"
                ' Ends with a full stop (。). Msg0083 has the same words without it, so the two
                ' codes show slightly different text.
                Case clsMsg.メッセージID.Msg0017 : Return "移動できません。"
                ' A completion notice for spreadsheet output, with no marker. Msg0471 is the
                ' matching notice for CSV output.
                Case clsMsg.メッセージID.Msg0018 : Return "Excel出力が完了しました。"
                ' The marker takes a count. The text says a paste of that many or more (以上) is
                ' refused. For example, with 100 it reads 100以上の貼り付けはできません。
                Case clsMsg.メッセージID.Msg0019 : Return "***以上の貼り付けはできません。"
                ' Fixed text stating that the columns overflow. It names neither the column nor
                ' the limit.
                Case clsMsg.メッセージID.Msg0020 : Return "列がオーバーしています。"
                ' The marker stands directly before 貼り付けできません with nothing between them, so the
                ' filled value has to supply the whole reason.
                Case clsMsg.メッセージID.Msg0021 : Return "***貼り付けできません。"
                ' The marker names what will be cleared. MSg0581 asks the same thing with the
                ' question on a second line.
                Case clsMsg.メッセージID.Msg0022 : Return "***をクリアします。よろしいですか？"
                ' One marker before 日付. Msg0023 and Msg0024 in this pair both refer to date order
                ' or end dates.
                Case clsMsg.メッセージID.Msg0023 : Return "***日付の大小が正しくありません。"
                ' The marker is followed directly by 終了日付以内です, so it takes the opening of the
                ' sentence.
                Case clsMsg.メッセージID.Msg0024 : Return "***終了日付以内です。"
                ' The marker takes the required form. For example, 半角数字 gives 半角数字で入力してください。
                Case clsMsg.メッセージID.Msg0025 : Return "***で入力してください。"
                ' The marker names what will be deleted. MSg0155 is the same question without a
                ' marker.
                Case clsMsg.メッセージID.Msg0026 : Return "***を削除します。よろしいですか？"
                ' The range 1 to 99 is written into the string, and only the field name is filled
                ' in. Msg0601 has the same shape with 1 to 100, so changing the limit means
                ' editing the text itself.
                Case clsMsg.メッセージID.Msg0027 : Return "***は1から99の範囲で入力してください。"
                ' Fixed text about a roll number that has no child assigned to it.
                Case clsMsg.メッセージID.Msg0028 : Return "児童が設定されていない名簿番号です。"
                ' The limit of 45 here is literal text. Msg0078 and Msg0312 state the same
                ' per-class limit in full-width digits, so all three have to be kept in step by
                ' hand.
                Case clsMsg.メッセージID.Msg0029 : Return "出席番号が45を超える児童が存在しています。"
                ' Warns that changing the test settings discards all scores entered so far.
                ' Msg0634 says the same about unit settings.
                Case clsMsg.メッセージID.Msg0030 : Return "***が選択されていません。"
                ' Refuses the paste outright. Msg0043 reports the same input rule after a paste,
                ' saying the offending data was left out.
                Case clsMsg.メッセージID.Msg0031 : Return "入力規則に反したデータは貼り付けできません。"
                ' Differs from Msg0001 only by 必ず (be sure to). MSg0171 is the same pattern for
                ' selection.
                Case clsMsg.メッセージID.Msg0032 : Return "***は必ず入力してください。"
                ' The marker names the field. The valid range is not part of the text, so the user
                ' sees no bounds.
                Case clsMsg.メッセージID.Msg0033 : Return "***は正しい範囲で入力してください。"
                ' Two markers on separate lines. The second names the step that runs before the
                ' first.
                Case clsMsg.メッセージID.Msg0034 : Return "日付は***から***の範囲で入力してください。"
                ' Fixed text saying no units are set. Msg0090 adds an offer to move to the
                ' settings screen.
                Case clsMsg.メッセージID.Msg0035 : Return "単元は設定されていません。"
                ' The second line gives two possible causes: no unit copy was made, or the copied
                ' row was deleted afterwards.
                Case clsMsg.メッセージID.Msg0036 : Return "単元がコピーされていません。" & vbCrLf & _
                                                          "単元コピーされていないか、コピーした行が削除されました。"
                ' A general "cannot add more" with no marker. Msg0128 and Msg0129 are narrower
                ' versions for items and extra items.
                Case clsMsg.メッセージID.Msg0037 : Return "これ以上追加できません。"
                ' The marker sits between 単元 and を, so it takes the unit's name or number. Msg0465
                ' is the same question for 教材.
                Case clsMsg.メッセージID.Msg0038 : Return "単元***を消去してもよろしいですか？"
                ' The first line's *** takes the subject. The second line fixes the limit at 88 in
                ' the text itself.
                Case clsMsg.メッセージID.Msg0039 : Return "***の選択単元のチェックが上限を超えています。" & vbCrLf & _
                                                          "各科目の選択単元のチェックは88以内で設定してください。"
                ' The line break puts the question alone on the second line. Msg0466 uses the same
                ' wording with 教材 in place of 単元.
                Case clsMsg.メッセージID.Msg0040 : Return "単元の順番を戻します。" & vbCrLf & _
                                                          "よろしいですか？"
                ' Warns that changing the test settings discards the scores entered so far.
                ' Msg0634 says the same for unit settings, and Msg0651 limits it to the selected
                ' term and subject.
                Case clsMsg.メッセージID.Msg0041 : Return "テストの設定を変更すると、これまで入力した得点データが失われます。" & vbCrLf & _
                                                          "よろしいですか？"
                ' Same opening as Msg0056 plus a note: pressing OK also erases the ○× entries for
                ' the unit. Msg0086 carries the same note for a subject.
                Case clsMsg.メッセージID.Msg0042 : Return "児童の登録が完了しました。" & vbCrLf & _
                                                          "次に【テストの設定】を行ってください。"
                ' Reports after the paste that rule-breaking data was skipped. Msg0031 covers the
                ' case where the paste is refused instead.
                Case clsMsg.メッセージID.Msg0043 : Return "入力規則に反しているデータは貼り付けませんでした。"
                ' Switching to the combined entry clears the separate kanji and vocabulary scores.
                ' The third line says those scores are added together under knowledge and skills.
                Case clsMsg.メッセージID.Msg0044 : Return "同じ文例が既に登録されています。"
                ' The reverse switch of Msg0060: this one clears the combined knowledge and skills
                ' score.
                Case clsMsg.メッセージID.Msg0045 : Return "***の前に" & vbCrLf & _
                                                          "***を行います。"
                ' Same character list as Msg0009, minus the double quote entry. These texts only
                ' describe characters. Editing a list here changes what the user reads, not what
                ' any input accepts.
                Case clsMsg.メッセージID.Msg0046 : Return "次の文字は登録できません。：コロン(:)、円記号(\)、スラッシュ(/)、疑問符(?)、アスタリスク(*)、左アングルブラケット(<)、右アングルブラケット(>)、パイプライン(|)"
                ' The marker names what will be pasted, and the question sits on a second line.
                Case clsMsg.メッセージID.Msg0047 : Return "***を貼り付けます。" & vbCrLf & _
                                                          "よろしいですか？"
                ' The marker gives the last point up to which summary rows can be shown.
                Case clsMsg.メッセージID.Msg0048 : Return "集計行の表示は***までです。"
                ' Fixed text reporting the same subject registered more than once. Msg0420 adds
                ' advice on where to edit the name.
                Case clsMsg.メッセージID.Msg0049 : Return "複数同じ科目が登録されています。"
                ' Fixed text: a grade cannot be set on a summary row. Msg0505 is the same kind of
                ' refusal for sub-subjects.
                Case clsMsg.メッセージID.Msg0050 : Return "集計行に学年はセットできません。"
                ' One long sentence with no vbCrLf, so any wrapping is left to the dialog. The
                ' marker names the setting that already uses the subject.
                Case clsMsg.メッセージID.Msg0051 : Return "***に設定している科目が集計行に設定されています。時間割の設定から削除してから集計行にして下さい。"
                ' The marker names what will be registered. Msg0435 is the same question without a
                ' marker.
                Case clsMsg.メッセージID.Msg0052 : Return "***を登録します。よろしいですか？"
                ' The marker names what will not be applied. The question follows on the same
                ' line.
                Case clsMsg.メッセージID.Msg0053 : Return "***が反映されません。よろしいですか？"
                ' The marker takes whatever was exceeded, such as a limit or a count, with 超えました
                ' right after it.
                Case clsMsg.メッセージID.Msg0054 : Return "***を超えました。"
                ' Same pattern as Msg0030, with 設定 (set) in place of 選択 (select).
                Case clsMsg.メッセージID.Msg0055 : Return "***が設定されていません。"
                ' Clears one unit's scores for every child, and the marker takes the unit. Msg0057
                ' starts with the same line and adds a note about ○× data.
                Case clsMsg.メッセージID.Msg0056 : Return "全児童の単元***の得点データを消去します。" & vbCrLf & _
                                                          "よろしいですか？"
                ' Three lines: the same first line as Msg0056, a note in full-width parentheses,
                ' then the question. The ＯＫ in the note is written in full-width letters.
                Case clsMsg.メッセージID.Msg0057 : Return "全児童の単元***の得点データを消去します。" & vbCrLf & _
                                                          "（この単元は小設問○×入力で集計されています。ＯＫを押すと、○×データが消去されます。）" & vbCrLf & _
                                                          "よろしいですか？"
                ' The marker sits inside full-width parentheses, so the filled value appears in
                ' brackets after the sentence. The second line states the rule that blocks
                ' registration.
                Case clsMsg.メッセージID.Msg0058 : Return "朝の時間のみ設定されている時間割があります。（***）" & vbCrLf & _
                                                          "朝の時間のみでの登録はできません。"
                ' Sets one unit's scores to full marks, and the marker takes the unit. Msg0084
                ' does the same for all children without naming a unit.
                Case clsMsg.メッセージID.Msg0059 : Return "単元***の得点データを満点にします。" & vbCrLf & _
                                                          "よろしいですか？"
                ' Three lines built with & _. The switch to knowledge and skills clears kanji and
                ' vocabulary scores. Msg0066 asks for the same switch without this warning.
                Case clsMsg.メッセージID.Msg0060 : Return "[知識・技能]の入力に変更します。" & vbCrLf & _
                                                          "入力している【漢字】と【言葉】の得点はクリアされますがよろしいですか？" & vbCrLf & _
                                                          "（【漢字】と【言葉】の得点は[知識・技能]として合算されます）"
                ' The reverse switch of Msg0060. Msg0067 asks for the same switch without saying
                ' that the 知・技 scores are cleared.
                Case clsMsg.メッセージID.Msg0061 : Return "[漢字・言葉を分けて入力]に変更します。" & vbCrLf & _
                                                          "入力している【知・技】の得点はクリアされますがよろしいですか？"
                ' Fixed refusal to insert a row. MSg0202 says the same more briefly.
                Case clsMsg.メッセージID.Msg0062 : Return "行の挿入を行うことができません。"
                ' The marker names what will not be saved. The question follows on the same line.
                Case clsMsg.メッセージID.Msg0063 : Return "***は保存されません。よろしいですか？"
                ' The marker names the unchecked box. The text still asks whether to go on, so an
                ' unchecked box is a warning, not a block.
                Case clsMsg.メッセージID.Msg0064 : Return "***にチェックが入っていません。よろしいですか？"
                ' Fixed text saying the base unit is not recognised. It has no marker and no
                ' advice line.
                Case clsMsg.メッセージID.Msg0065 : Return "ベースユニットが認識されていません。"
                ' The whole text is the marker, so the entire message is supplied from outside.
                ' Msg0251 is the same.
                Case clsMsg.メッセージID.Msg0066 : Return "[知・技のみ入力]に変更します。" & vbCrLf & _
                                                          "よろしいですか？"
                ' Same first line as Msg0061, but the second line is only the question.
                Case clsMsg.メッセージID.Msg0067 : Return "[漢字・言葉を分けて入力]に変更します。" & vbCrLf & _
                                                          "よろしいですか？"
                ' No viewpoint has been set. Msg0069 covers duplicate viewpoints, and Msg0093
                ' reports duplicates without naming a blocked action.
                Case clsMsg.メッセージID.Msg0068 : Return "観点が設定されていません。"
                ' The marker names the action that duplicate viewpoints block. For example, 登録
                ' gives 同じ観点が複数設定されているため、登録できません。
                Case clsMsg.メッセージID.Msg0069 : Return "同じ観点が複数設定されているため、***できません。"
                ' The second line offers to return to the sub-question setup screen, so the text
                ' fits a yes/no dialog where yes leads there.
                Case clsMsg.メッセージID.Msg0070 : Return "小設問の設定が正しく行われていません。" & vbCrLf & _
                                                          "小設問設定の画面に戻り、設定を行いますか？"
                ' The 1 in 1行 is a half-width digit. MSg0082 returns exactly the same string under
                ' its own Case.
                Case clsMsg.メッセージID.Msg0071 : Return "行移動が可能なのは、1行選択の場合のみです。"
                ' The marker comes before の選択した児童 and takes what the children belong to. Msg0080
                ' is the same question without that marker.
                Case clsMsg.メッセージID.Msg0072 : Return "***の選択した児童を未設定に戻します。よろしいですか？"
                ' Three lines. The second warns that the kanji and vocabulary entries of every
                ' unit are recalculated into knowledge and skills, and data is lost.
                Case clsMsg.メッセージID.Msg0073 : Return "知識・技能の入力方法が複数存在します。" & vbCrLf & _
                                                          "全単元の漢字・言葉が知識・技能に再計算され、データが失われます。" & vbCrLf & _
                                                          "よろしいですか？"
                ' The marker names the source of the class data. The question is on a second line.
                Case clsMsg.メッセージID.Msg0074 : Return "***のクラスデータを取り込みます。" & vbCrLf & _
                                                          "よろしいですか？"
                ' Same text as Msg0377, returned under a separate Case.
                Case clsMsg.メッセージID.Msg0075 : Return "取り込みが完了しました。"
                ' The parenthetical second line says the copy can still be edited afterwards.
                ' Msg0636 is the same offer without the word テスト.
                Case clsMsg.メッセージID.Msg0076 : Return "見本出版のテストの単元構成をコピーしますか？" & vbCrLf & _
                                                          "（コピー後に編集できます。）"
                ' The marker names what will be reset, with the question on the same line.
                Case clsMsg.メッセージID.Msg0077 : Return "***が初期化されます。よろしいですか？"
                ' The per-class limit of ４５ is written in full-width digits. Msg0312 says 最大は (the
                ' maximum is) where this says 最大 alone.
                Case clsMsg.メッセージID.Msg0078 : Return "１クラスで登録できる児童は最大４５です。"
                ' A two-line confirmation for importing the selected children. It has no marker,
                ' so the children are not named.
                Case clsMsg.メッセージID.Msg0079 : Return "選択した児童のデータを取り込みます。" & vbCrLf & _
                                                          "よろしいですか？"
                ' Same as MSg0072 without the leading marker.
                Case clsMsg.メッセージID.Msg0080 : Return "選択した児童を未設定に戻します。よろしいですか？"
                ' Fixed prompt with no marker, shown when no child is selected.
                Case clsMsg.メッセージID.Msg0081 : Return "児童を選択してください。"
                ' Same text as Msg0071, in a separate Case.
                Case clsMsg.メッセージID.Msg0082 : Return "行移動が可能なのは、1行選択の場合のみです。"
                ' No closing full stop, unlike Msg0017.
                Case clsMsg.メッセージID.Msg0083 : Return "移動できません"
                ' Full marks for every child across the board. Compare Msg0059, where a marker
                ' limits it to one unit.
                Case clsMsg.メッセージID.Msg0084 : Return "全児童の得点データを満点にします。" & vbCrLf & _
                                                          "よろしいですか？"
                ' Msg0085 and Msg0086 repeat the Msg0056/Msg0057 pair for a subject-level record
                ' and name no unit.
                Case clsMsg.メッセージID.Msg0085 : Return "全児童の学力調査トレーニングの得点データを消去します。" & vbCrLf & _
                                                          "よろしいですか？"
                ' The middle line says 教科 where Msg0057 says 単元. Otherwise the three lines match
                ' in shape.
                Case clsMsg.メッセージID.Msg0086 : Return "全児童の学力調査トレーニングの得点データを消去します。" & vbCrLf & _
                                                          "（この教科は小設問○×入力で集計されています。ＯＫを押すと、○×データが消去されます。）" & vbCrLf & _
                                                          "よろしいですか？"
                ' The abbreviation ＣＲＴ is in full-width letters inside half-width parentheses.
                Case clsMsg.メッセージID.Msg0087 : Return "全児童の学力テスト(ＣＲＴなど)の得点データを消去します。" & vbCrLf & _
                                                          "よろしいですか？"
                ' Fixed text clearing the previous-grade review data for every child.
                Case clsMsg.メッセージID.Msg0088 : Return "全児童の前学年の復習のデータを消去します。" & vbCrLf & _
                                                          "よろしいですか？"
                ' The marker comes right before 得点, so it takes the kind of score being cleared.
                Case clsMsg.メッセージID.Msg0089 : Return "全児童の***得点をクリアします。" & vbCrLf & _
                                                          "よろしいですか？"
                ' The second line offers to move to the settings screen, so yes leads there and no
                ' stays put.
                Case clsMsg.メッセージID.Msg0090 : Return "今学期の単元設定がされていません。" & vbCrLf & _
                                                          "【国語・算数プリントの設定】画面に移動しますか？"
                ' Fixed confirmation with no marker. 国・算 is written as an abbreviation.
                Case clsMsg.メッセージID.Msg0091 : Return "国・算プリントの設定を変更します。よろしいですか？"
                ' If no replacement is made before display, the dialog shows only the three
                ' asterisks.
                Case clsMsg.メッセージID.Msg0092 : Return "***"
                ' The "" yields one double quote inside the parentheses, so the text names the "
                ' character itself.
                Case clsMsg.メッセージID.Msg0093 : Return "観点が重複しています。"
                ' The limit of 40 units per term is written in full-width digits (４０), so a search
                ' for the ASCII number will not find it.
                Case clsMsg.メッセージID.Msg0094 : Return "学期内で登録できる単元の最大は４０です。"
                ' The marker names the finished task. For example, 登録 gives 登録が完了しました。
                Case clsMsg.メッセージID.Msg0095 : Return "***が完了しました。"
                ' Three lines. The second warns that every child's entered data is cleared as
                ' well. Msg0097 has the same shape with 初期値に戻します.
                Case clsMsg.メッセージID.Msg0096 : Return "***の評価項目をクリアします。" & vbCrLf & _
                                                          "全児童の入力データもクリアされます。" & vbCrLf & _
                                                          "よろしいですか？"
                ' Resets the items to their starting values. It is otherwise the same three lines
                ' as Msg0096.
                Case clsMsg.メッセージID.Msg0097 : Return "***の評価項目を初期値に戻します。" & vbCrLf & _
                                                          "全児童の入力データもクリアされます。" & vbCrLf & _
                                                          "よろしいですか？"
                ' Switches entry from per-item to per-viewpoint. The question is on a second line.
                Case clsMsg.メッセージID.Msg0098 : Return "評価項目ごとの入力ではなく、観点毎の入力設定にします。" & vbCrLf & _
                                                          "よろしいですか？"
                ' Confirmation before the shared setting is applied. Msg0100 is the completion
                ' notice that pairs with it.
                Case clsMsg.メッセージID.Msg0099 : Return "評価項目の共通設定を行います。" & vbCrLf & _
                                                          "よろしいですか？"
                ' Completion notice with no marker.
                Case clsMsg.メッセージID.Msg0100 : Return "評価項目の共通設定が完了しました。"
                ' Fixed text with no file name, so the missing image is not identified.
                Case clsMsg.メッセージID.Msg0101 : Return "画像ファイルが見つかりませんでした。"
                ' Two markers: the field first, then the upper bound. For example, with 得点 and 100
                ' the text reads 得点は100以下の数値を入力してください。
                Case clsMsg.メッセージID.Msg0102 : Return "***は***以下の数値を入力してください。"
                ' Two markers: the value named first must be set higher than the one named second.
                Case clsMsg.メッセージID.Msg0103 : Return "***は***より高く設定してください。"
                ' The marker is a strict lower bound (より大きい), so a value equal to it is rejected.
                ' Msg0243 adds the field name.
                Case clsMsg.メッセージID.Msg0104 : Return "***より大きい値を入力してください。"
                ' Fixed confirmation before the weight settings change.
                Case clsMsg.メッセージID.Msg0105 : Return "補助簿の重みの設定を変更します。よろしいですか？"
                ' Fixed text with no marker, so the dialog cannot say which weight is wrong.
                Case clsMsg.メッセージID.Msg0106 : Return "重みを正しく設定してください。"
                ' An inclusive upper bound (以下). Msg0239 says 未満, which excludes the bound itself.
                ' For example, with 10, a value of 10 passes here but not there.
                Case clsMsg.メッセージID.Msg0107 : Return "***以下の数値を入力してください。"
                ' A two-line overwrite warning for terms and subjects already set.
                Case clsMsg.メッセージID.Msg0108 : Return "設定済の学期・教科にデータを上書きしようとしています。" & vbCrLf & _
                                                          "よろしいですか？"
                Case clsMsg.メッセージID.Msg0109 : Return "データの書き出しが完了しました。"
                ' A space follows the marker inside the string, so the filled value and 教科書設定
                ' appear with a gap between them.
                Case clsMsg.メッセージID.Msg0110 : Return "*** 教科書設定のデータを読み込みます。" & vbCrLf & _
                                                          "よろしいですか？"
                ' Same text as Msg0335, under a separate Case.
                Case clsMsg.メッセージID.Msg0111 : Return "データの読み込みが完了しました。"
                ' The second line says the load stops. Msg0318 reports a grade mismatch without
                ' saying so.
                Case clsMsg.メッセージID.Msg0112 : Return "異なる学年のバックアップデータです。" & vbCrLf & _
                                                          "データの読込を中断します。"
                ' Two markers: one inside the first line, and one that opens the question line.
                Case clsMsg.メッセージID.Msg0113 : Return "データ書き出し情報テーブルがありません。" & vbCrLf & _
                                                          "データの読込を中断します。"
                ' The second line is the same stop notice as Msg0112.
                Case clsMsg.メッセージID.Msg0114 : Return "全児童の入力データをクリアします。" & vbCrLf & _
                                                          "よろしいですか？"
                ' Three lines. Msg0640 is identical except that 全学期 replaces 全教科.
                Case clsMsg.メッセージID.Msg0115 : Return "選択された入力方法で、全教科の得点を反映させますか？" & vbCrLf & _
                                                          "現在入力されているデータを基に換算を行います。" & vbCrLf & _
                                                          "(評価が変わる場合があります。)"
                ' The closing parenthesis has no 。 inside it, unlike Msg0115. That is a
                ' one-character difference to keep in mind when matching texts.
                Case clsMsg.メッセージID.Msg0116 : Return "入力方法を切り替えます。" & vbCrLf & _
                                                          "現在入力されているデータを基に換算を行いますか？" & vbCrLf & _
                                                          "(評価が変わる場合があります)"
                ' Fixed two-line confirmation for pasting the previous term's weights.
                Case clsMsg.メッセージID.Msg0117 : Return "前学期のテストと補助簿の重みを貼り付けます。" & vbCrLf & _
                                                          "よろしいですか？"
                ' The marker names what is duplicated. Msg0446 asks whether to continue anyway.
                Case clsMsg.メッセージID.Msg0118 : Return "***が重複しています。"
                ' Three lines. The middle line warns that score entries are deleted too.
                Case clsMsg.メッセージID.Msg0119 : Return "テスト教科書のデータを消去します。" & vbCrLf & _
                                                          "また、得点入力データも消去されます。" & vbCrLf & _
                                                          "よろしいですか？"
                ' The marker names what is not set. The word order differs from MSg0055: ***の設定が
                ' versus ***が設定.
                Case clsMsg.メッセージID.Msg0120 : Return "***の設定がされていません。"
                ' Two markers: the evaluation target first, then the action applied to its data.
                Case clsMsg.メッセージID.Msg0121 : Return "読み込む月を選択してください。"
                ' One marker followed by がありません. Msg0319 and Msg0322 add a second line saying
                ' whether reading or writing stops.
                Case clsMsg.メッセージID.Msg0122 : Return "***がありません。"
                ' States 4 to 10 half-width alphanumeric characters, in full-width digits. Msg0424
                ' states only the half-width alphanumeric rule, without a length.
                Case clsMsg.メッセージID.Msg0123 : Return "パスワードは半角英数字４～１０文字で入力してください。"
                ' Three lines. The middle one warns that this year's school-wide grade data is
                ' reset.
                Case clsMsg.メッセージID.Msg0124 : Return "既に前年度データ取込または管理データの作成は完了しています。" & vbCrLf & _
                                                          "取り込みを行いますと、今年度の全校成績のデータが初期化されます。" & vbCrLf & _
                                                          "よろしいですか？"
                ' One line with no marker, asking whether last year's criteria carry over.
                Case clsMsg.メッセージID.Msg0125 : Return "前年度の評価基準を今年度の評価基準に反映しますか？"
                ' The marker names what was imported. Compare Msg0075, which has no marker.
                Case clsMsg.メッセージID.Msg0126 : Return "***の取込が完了しました。"
                ' A strict upper bound (未満), so the bound itself is refused.
                Case clsMsg.メッセージID.Msg0127 : Return "***ではありません。処理を中止します。"
                ' Fixed refusal to add items. Msg0037 is the general version.
                Case clsMsg.メッセージID.Msg0128 : Return "これ以上項目を追加できません。"
                ' Refers to showing items rather than adding them, unlike Msg0128.
                Case clsMsg.メッセージID.Msg0129 : Return "これ以上追加項目を表示できません。"
                ' A one-line confirmation with no marker.
                Case clsMsg.メッセージID.Msg0130 : Return "データの書き出しを行います。よろしいですか？"
                ' Spaces surround the marker inside the string. The question ends in a half-width
                ' ?, while MSg0226 ends in a full-width ？.
                Case clsMsg.メッセージID.Msg0131 : Return "ファイル *** は既に存在します。" & vbCrLf & _
                                                          "置き換えますか?"
                ' Same text as Msg0109 and Msg0331. Each is its own Case, so a wording change has
                ' to be made in all three.
                Case clsMsg.メッセージID.Msg0132 : Return "データの書き出しが完了しました。"
                ' The second line says the program closes, so the text fits a point where it
                ' cannot go on.
                Case clsMsg.メッセージID.Msg0133 : Return "***が見つかりません。" & vbCrLf & _
                                                          "プログラムを終了します。"
                ' Same text as Msg0011, in a separate Case.
                Case clsMsg.メッセージID.Msg0134 : Return "***にシングルクォーテーション(')を使わないでください。"
                ' The text ends with vbCrLf after the sentence, so anything appended to it starts
                ' on a new line.
                Case clsMsg.メッセージID.Msg0135 : Return "***にダブルクォーテーション("")を使わないでください。"
                ' Says 以下 where Msg0008 says 以内. Both take the limit as the marker.
                Case clsMsg.メッセージID.Msg0136 : Return "***文字以下で入力してください。"
                ' Fixed confirmation that the layout is reset.
                Case clsMsg.メッセージID.Msg0137 : Return "レイアウトが初期化されます。よろしいですか？"
                ' From here on the members are written MSg, with a capital S. Visual Basic names
                ' are not case-sensitive, so each one matches its member however the declaration
                ' spells it. A case-sensitive text search for "Msg0" will skip these lines.
                Case clsMsg.メッセージID.MSg0138 : Return "リセットされてしまいますが、よろしいですか？"
                ' Fixed text: saving under another name is not allowed while a default XML is
                ' being edited.
                Case clsMsg.メッセージID.MSg0139 : Return "デフォルトXML修正時は別名保存できません。"
                Case clsMsg.メッセージID.MSg0140 : Return "上書き保存を行います。よろしいですか？"
                ' The marker sits inside 【】, so the filled name appears in brackets.
                Case clsMsg.メッセージID.MSg0141 : Return "デフォルトXML【***】の修正が完了しました。"
                Case clsMsg.メッセージID.MSg0142 : Return "保存しました。"
                ' MSg0143, MSg0144 and MSg0145 end with the same second line as Msg0006, which
                ' says the write is stopped.
                Case clsMsg.メッセージID.MSg0143 : Return "正しいドライブを選択してください。" & vbCrLf & _
                                                          "データの書き出しを中断します。"
                ' Fixed text: writing straight to a CD-ROM drive is refused.
                Case clsMsg.メッセージID.MSg0144 : Return "CD-ROMドライブには直接書き込むことができません。" & vbCrLf & _
                                                          "データの書き出しを中断します。"
                ' Fixed text for a drive that is not ready.
                Case clsMsg.メッセージID.MSg0145 : Return "ディスクの準備ができていません。" & vbCrLf & _
                                                          "データの書き出しを中断します。"
                ' One sentence with no break. The marker names the step that failed, and the
                ' second clause says default data is used instead.
                Case clsMsg.メッセージID.MSg0146 : Return "書式データの***が出来ませんでした。取込時は、デフォルトデータを使用します。"
                ' The second line asks whether to save before closing, so the text fits a yes/no
                ' choice.
                Case clsMsg.メッセージID.MSg0147 : Return "通知表の書式設定を終了します。" & vbCrLf & _
                                                          "保存して終了しますか？"
                ' Two lines: settings are incomplete, then a request to confirm closing anyway.
                Case clsMsg.メッセージID.MSg0148 : Return "通知表設定が完了していません。" & vbCrLf & _
                                                          "通知表の書式設定を終了してもよろしいですか？"
                ' The marker names what will close. The question is on its own line.
                Case clsMsg.メッセージID.MSg0149 : Return "***を終了します。" & vbCrLf & _
                                                          "よろしいですか？"
                Case clsMsg.メッセージID.MSg0150 : Return "名前を付けて保存を行います。よろしいですか？"
                Case clsMsg.メッセージID.MSg0151 : Return "***が未入力です。"
                Case clsMsg.メッセージID.MSg0152 : Return "***が未選択です。"
                ' Spaces around the marker separate the filled characters from the words next to
                ' them.
                Case clsMsg.メッセージID.MSg0153 : Return "使用できない文字 *** が含まれています。"
                Case clsMsg.メッセージID.MSg0154 : Return "***が存在しません。"
                Case clsMsg.メッセージID.MSg0155 : Return "削除を行います。よろしいですか？"
                Case clsMsg.メッセージID.MSg0156 : Return "削除しました。"
                ' The marker sits alone on the first line. Msg0519 has the same shape with
                ' ***できませんでした and is built with +.
                Case clsMsg.メッセージID.MSg0157 : Return "***" & vbCrLf & _
                                                          "削除できませんでした。"
                ' The marker names the program the data should come from.
                Case clsMsg.メッセージID.MSg0158 : Return "***で作成された前年度児童名簿ではありません。"
                Case clsMsg.メッセージID.MSg0159 : Return "***を正しく入力してください。"
                Case clsMsg.メッセージID.MSg0160 : Return "対象データが存在しません。"
                Case clsMsg.メッセージID.MSg0161 : Return "このクラスの生徒の登録が行われていません。"
                Case clsMsg.メッセージID.MSg0162 : Return "***をすべてリストに戻します。よろしいですか？"
                ' Fixed text: a layout with fewer places than there are children cannot be shown.
                Case clsMsg.メッセージID.MSg0163 : Return "児童より少ないレイアウトは表示できません。"
                ' Two markers. The first takes the missing item. The second opens the question
                ' line and takes text that leads into よろしいですか？.
                Case clsMsg.メッセージID.MSg0164 : Return "児童の***が登録されていない児童がいます。" & vbCrLf & _
                                                          "***よろしいですか？"
                ' vbCrLf & vbCrLf leaves an empty line before the two conditions. The full-width
                ' space at the start of each bullet indents it. The text asks the user to click はい
                ' (Yes) in those cases, so it fits a Yes/No dialog.
                Case clsMsg.メッセージID.MSg0165 : Return "指定した画像形式ではありません。"
                ' Fixed two-line confirmation for clearing the set image.
                Case clsMsg.メッセージID.MSg0166 : Return "設定された画像をクリアします。" & vbCrLf & _
                                                          "よろしいですか？"
                Case clsMsg.メッセージID.MSg0167 : Return "***が選択されています。変更できません。"
                Case clsMsg.メッセージID.MSg0168 : Return "初期化します。よろしいですか？"
                ' The marker names the item that has to sit on the last row.
                Case clsMsg.メッセージID.MSg0169 : Return "***が最終行以外に指定されています。最終行に指定して下さい。"
                ' The marker takes a row number. For example, 3 gives 3行目が重複しています。
                Case clsMsg.メッセージID.MSg0170 : Return "***行目が重複しています。"
                Case clsMsg.メッセージID.MSg0171 : Return "***は必ず選択してください。"
                ' States 1 to 15 per subject. Msg0184 has the same wording with 1 to 25.
                Case clsMsg.メッセージID.MSg0172 : Return "１教科につき、表示できるのは１から１５までです。"
                Case clsMsg.メッセージID.MSg0173 : Return "削除するクラスを選択してください。"
                ' The marker alone on the first line takes the teacher's name. The second line
                ' asks for a final deletion confirmation.
                Case clsMsg.メッセージID.MSg0174 : Return "***" & vbCrLf & _
                                                          "この先生を本当に削除してもよろしいですか？"
                ' Same shape as MSg0174 for classes.
                Case clsMsg.メッセージID.MSg0175 : Return "***" & vbCrLf & _
                                                          "選択したクラスを本当に削除してもよろしいですか？"
                ' Fixed text with no retry count.
                Case clsMsg.メッセージID.MSg0176 : Return "パスワードが違います。"
                Case clsMsg.メッセージID.MSg0177 : Return "先生名の変更を行います。" & vbCrLf & _
                                                          "よろしいですか？"
                Case clsMsg.メッセージID.MSg0178 : Return "先生名の変更が完了しました。"
                Case clsMsg.メッセージID.MSg0179 : Return "***が入力されていません。"
                Case clsMsg.メッセージID.MSg0180 : Return "指定した先生名はすでに使用されています。"
                ' Two markers: the first comes before 全児童, the second before の全単元.
                Case clsMsg.メッセージID.MSg0181 : Return "***の評価項目のデータを***します。よろしいですか？"
                Case clsMsg.メッセージID.MSg0182 : Return "前学期の評価項目のデータを貼り付けます。" & vbCrLf & _
                                                          "よろしいですか？"
                ' Same text as Msg0008, but in a separate Case, so editing one leaves the other
                ' unchanged.
                Case clsMsg.メッセージID.MSg0183 : Return "***文字以内で入力してください。"
                ' States 1 to 25 in full-width digits. MSg0172 has the same wording with 1 to 15.
                Case clsMsg.メッセージID.MSg0184 : Return "１教科につき、表示できるのは１から２５までです。"
                ' The parenthetical second line warns that current data is overwritten. Msg0629
                ' and Msg0630 end with the same note.
                Case clsMsg.メッセージID.MSg0185 : Return "***を読み込みますがよろしいでしょうか？" & vbCrLf & _
                                                          "(現在のデータは上書きされます)"
                ' The marker names the destination that cannot be loaded into.
                Case clsMsg.メッセージID.MSg0186 : Return "***へは読込できません。"
                ' Fixed confirmation that undoes every child's placement in the phone tree.
                Case clsMsg.メッセージID.MSg0187 : Return "電話連絡網に振り分けた児童を全員元に戻します。" & vbCrLf & _
                                                          "よろしいですか？"
                ' The ４ is a full-width digit, part of the fixed wording.
                Case clsMsg.メッセージID.MSg0188 : Return "４観点の単元は表示できません。"
                ' The second line offers to move to the secret-question screen.
                Case clsMsg.メッセージID.MSg0189 : Return "秘密の質問に答えてパスワードの設定をしなおすことができます。" & vbCrLf & _
                                                          "秘密の質問の画面に移動しますか？"
                ' The wrong-answer notice for the secret question. MSg0191 is the right-answer
                ' one.
                Case clsMsg.メッセージID.MSg0190 : Return "不正解です。もう一度思い出してください。"
                ' Says that the password change screen opens next, with no question asked.
                Case clsMsg.メッセージID.MSg0191 : Return "正解です。パスワードの変更画面に移動します。"
                Case clsMsg.メッセージID.MSg0192 : Return "パスワードを変更しません。よろしいですか？"
                Case clsMsg.メッセージID.MSg0193 : Return "パスワードを変更しました。"
                Case clsMsg.メッセージID.MSg0194 : Return "設定内容がクリアされます。よろしいですか？"
                Case clsMsg.メッセージID.MSg0195 : Return "別ページ移動は出来ません。"
                Case clsMsg.メッセージID.MSg0196 : Return "移動元と移動先が同じです。"
                Case clsMsg.メッセージID.MSg0197 : Return "非表示項目は移動出来ません。"
                Case clsMsg.メッセージID.MSg0198 : Return "移動先ページに同一項目が既に存在します。"
                ' Unlike the texts around it, this one ends with a vbCrLf after the sentence. A
                ' dialog that shows it unchanged ends with an empty line.
                Case clsMsg.メッセージID.MSg0199 : Return "***に移動します。" & vbCrLf
                ' Two markers joined by a hyphen before 先生. Msg0281 has the same pair plus a third
                ' line that asks for children to be registered next.
                Case clsMsg.メッセージID.MSg0200 : Return "現在その形の表を作ることに対応していません。"
                ' The second line warns that settings are cleared. MSg0208 is that line on its
                ' own.
                Case clsMsg.メッセージID.MSg0201 : Return "表を作成し直します。" & vbCrLf & _
                                                          "設定した内容等はクリアされてしまいますがよろしいですか？"
                ' MSg0202 through MSg0207 are six fixed refusals, one each for inserting, adding
                ' and deleting rows and columns.
                Case clsMsg.メッセージID.MSg0202 : Return "行挿入できません。"
                Case clsMsg.メッセージID.MSg0203 : Return "行追加できません。"
                Case clsMsg.メッセージID.MSg0204 : Return "行削除できません。"
                Case clsMsg.メッセージID.MSg0205 : Return "列挿入できません。"
                Case clsMsg.メッセージID.MSg0206 : Return "列追加できません。"
                Case clsMsg.メッセージID.MSg0207 : Return "列削除できません。"
                ' The second line of MSg0201, returned on its own.
                Case clsMsg.メッセージID.MSg0208 : Return "設定した内容等はクリアされてしまいますがよろしいですか？"
                Case clsMsg.メッセージID.MSg0209 : Return "作成されていません。"
                ' Two markers in the second line: the height total first, then the width total.
                ' For example, 800 and 600 give 高さの合計は800、幅の合計は600以内で作成してください。
                Case clsMsg.メッセージID.MSg0210 : Return "作成された表の高さと幅が大きすぎます。" & vbCrLf & _
                                                          "高さの合計は***、幅の合計は***以内で作成してください。"
                ' One marker for the height limit. MSg0212 is the width-only version.
                Case clsMsg.メッセージID.MSg0211 : Return "作成された表の高さが大きすぎます。" & vbCrLf & _
                                                          "高さの合計は***以内で作成してください。"
                ' One marker for the width limit. MSg0210 combines it with the height.
                Case clsMsg.メッセージID.MSg0212 : Return "作成された表の幅が大きすぎます。" & vbCrLf & _
                                                          "幅の合計は***以内で作成してください。"
                ' The marker names the context in which the feature is not used.
                Case clsMsg.メッセージID.MSg0213 : Return "***ではこの機能は使用しません。"
                Case clsMsg.メッセージID.MSg0214 : Return "***に上書きします。" & vbCrLf & _
                                                          "よろしいですか？"
                Case clsMsg.メッセージID.MSg0215 : Return "***を行います。よろしいですか？"
                Case clsMsg.メッセージID.MSg0216 : Return "コピーしました。"
                Case clsMsg.メッセージID.MSg0217 : Return "コピー元とコピー先が同じです。"
                Case clsMsg.メッセージID.MSg0218 : Return "確定済です。"
                Case clsMsg.メッセージID.MSg0219 : Return "対象のページが未選択です。"
                Case clsMsg.メッセージID.MSg0220 : Return "追加項目がコピーされていません。"
                ' Fixed rule: the last character of a format folder name cannot be a space.
                Case clsMsg.メッセージID.MSg0221 : Return "書式フォルダ名の最後の文字に空白は入力できません。"
                Case clsMsg.メッセージID.MSg0222 : Return "［確定］チェックが入っていません。"
                Case clsMsg.メッセージID.MSg0223 : Return "保存されていません。"
                Case clsMsg.メッセージID.MSg0224 : Return "確定後、保存されていません。"
                Case clsMsg.メッセージID.MSg0225 : Return "データの書き出しが終了しました。"
                ' The marker names the folder. The question ends in a full-width ？.
                Case clsMsg.メッセージID.MSg0226 : Return "フォルダ***は既に存在します。" & vbCrLf & _
                                                          "置き換えますか？"
                Case clsMsg.メッセージID.MSg0227 : Return "書式取込対象フォルダではありません。書式取込を中止します。"
                ' A space follows the marker. The sentence then says the format import stops.
                Case clsMsg.メッセージID.MSg0228 : Return "*** が存在しません。書式取込を中止します。"
                ' Two lines. The second points to the import function for the previous year's
                ' version.
                Case clsMsg.メッセージID.MSg0229 : Return "選択された書式は前年度の形式です。" & vbCrLf & _
                                                          "通知表書式設定の前年バージョンの取込機能で取り込みを実施してください。"
                ' Two lines: the spreadsheet application is running, and every copy must be closed
                ' first.
                Case clsMsg.メッセージID.MSg0230 : Return "EXCELが起動しています。" & vbCrLf & _
                                                          "全て終了してから実行してください。"
                ' One line, with no question. Triple-circle grades are exported as blanks.
                Case clsMsg.メッセージID.MSg0231 : Return "評価に三重丸が設定されている項目がありますが、Excel出力では対象外となり空白で出力されます。"
                Case clsMsg.メッセージID.MSg0232 : Return "データの読み込みが終了しました。"
                ' The limit of 20 is literal text. The first *** comes before 科目; the second names
                ' the action that cannot be done.
                Case clsMsg.メッセージID.MSg0233 : Return "***科目の登録数が20を上回っている為、***できません。"
                Case clsMsg.メッセージID.MSg0234 : Return "日付が正しくありません。"
                Case clsMsg.メッセージID.MSg0235 : Return "***を正しく設定してください。"
                ' The spelling returns to Msg here. As with MSg, letter case does not affect the
                ' match. The full-width 【】 name two fields that must differ.
                Case clsMsg.メッセージID.Msg0236 : Return "【週案】と【時数】に同じ文字列は入力できません。"
                ' Tells the user to insert the disc and press OK, so it fits a dialog with an OK
                ' button. Msg0326 asks for the same OK press after a wrong disc.
                Case clsMsg.メッセージID.Msg0237 : Return "全校成績データの作成・更新を行います。" & vbCrLf & _
                                                          "以下の場合は「はい」をクリックしてください。" & vbCrLf & vbCrLf & _
                                                          "　・今年度のデータのみでよい場合。" & vbCrLf & _
                                                          "　・前年度のデータとマッチングを済ましている場合。"
                Case clsMsg.メッセージID.Msg0238 : Return "全校成績データの作成・更新が完了しました。"
                ' Excludes the bound. For example, with 5, any value of 5 or more is refused.
                Case clsMsg.メッセージID.Msg0239 : Return "***未満の値を入力してください。"
                ' Two lines. Msg0242 starts the same way and adds a marker on the second line.
                Case clsMsg.メッセージID.Msg0240 : Return "出席の入力方法を変更します。" & vbCrLf & _
                                                          "よろしいですか？"
                ' The marker sits between 以前に and した, so it takes the earlier action's verb stem.
                Case clsMsg.メッセージID.Msg0241 : Return "以前に***した出欠の記録を反映します。" & vbCrLf & _
                                                          "出欠の記録の内容を再確認して下さい。"
                ' The marker names the source whose contents would be carried over.
                Case clsMsg.メッセージID.Msg0242 : Return "出席の入力方法を変更します。" & vbCrLf & _
                                                          "***の内容を反映しますか？"
                ' Two markers: the field first, then the value it must exceed.
                Case clsMsg.メッセージID.Msg0243 : Return "***は***より大きい数値を入力してください。"
                Case clsMsg.メッセージID.Msg0244 : Return "評価基準の変更データを登録します。よろしいですか？"
                Case clsMsg.メッセージID.Msg0245 : Return "***ではありません。"
                ' Uses & vbCrLf & on a single line with no continuation. The text says the program
                ' closes and asks for a restart.
                Case clsMsg.メッセージID.Msg0246 : Return "LAN設定が変更されたため、ひまわり先生を終了します。" & vbCrLf & "再起動してください。"
                ' The doubled vbCrLf leaves a blank line between the warning about other users and
                ' the closing question.
                Case clsMsg.メッセージID.Msg0247 : Return "***は既に起動しています。"
                Case clsMsg.メッセージID.Msg0248 : Return "***のいずれにも少人数クラスがありません。"
                Case clsMsg.メッセージID.Msg0249 : Return "この機能は***いずれかを担当する先生のみ使用できます。"
                ' The marker sits inside full-width parentheses after the sentence. Msg0401 is the
                ' same for all children.
                Case clsMsg.メッセージID.Msg0250 : Return "現在選択中の児童の前学期のデータを貼り付けます（***）。" & vbCrLf & _
                                                          "よろしいですか？"
                ' Two markers: the name first, then the version inside 【】. A blank line comes
                ' before the question.
                Case clsMsg.メッセージID.Msg0251 : Return "***"
                Case clsMsg.メッセージID.Msg0252 : Return "***の児童が一人も入力されていません。"
                Case clsMsg.メッセージID.Msg0253 : Return "評価基準点を正しく設定してください。"
                Case clsMsg.メッセージID.Msg0254 : Return "最低でも１クラスは選択してください。"
                ' Three reload confirmations follow. Each warns in parentheses that the comments
                ' currently shown are deleted.
                Case clsMsg.メッセージID.Msg0255 : Return "***の診断文を再読込します。よろしいですか？（現在表示中の診断文は削除されます。)"
                Case clsMsg.メッセージID.Msg0256 : Return "現在表示中の児童の***の全単元の診断文を再読込します。よろしいですか？（現在表示中の診断文は削除されます。）"
                ' Two markers. The first is followed by a space, and the second comes before の全単元.
                Case clsMsg.メッセージID.Msg0257 : Return "*** 全児童の***の全単元の診断文を再読込します。よろしいですか？（現在表示中の診断文は削除されます。）"
                ' Msg0258 and Msg0259 share their first line. They differ in which screen the
                ' second and third lines name.
                Case clsMsg.メッセージID.Msg0258 : Return "基本設定がされていません。" & vbCrLf & _
                                                          "【基本設定】→【児童名簿・学期制の変更】で児童の登録を行ってください。" & vbCrLf & _
                                                          "【児童名簿・学期制の変更】画面に移動しますか？"
                ' The arrow → in the second line shows the menu path to the screen.
                Case clsMsg.メッセージID.Msg0259 : Return "基本設定がされていません。" & vbCrLf & _
                                                          "【基本設定】→【少人数クラスの設定】で児童の登録を行ってください。" & vbCrLf & _
                                                          "【少人数クラスの設定】画面に移動しますか？"
                ' The second line is the write-stop notice used in Msg0006.
                Case clsMsg.メッセージID.Msg0260 : Return "Pテストの無い教科は出力できません。" & vbCrLf & _
                                                          "データの書き出しを中断します。"
                ' Same as Msg0012 with 前画面 (previous screen) in place of the menu.
                Case clsMsg.メッセージID.Msg0261 : Return "登録をせずに前画面に戻ります。よろしいですか？"
                Case clsMsg.メッセージID.Msg0262 : Return "管理番号を解除します。よろしいですか？"
                Case clsMsg.メッセージID.Msg0263 : Return "管理番号の解除が完了しました。"
                ' Two lines. The second warns that link information is reset.
                Case clsMsg.メッセージID.Msg0264 : Return "既に配布データの読み込みは完了しています。" & vbCrLf & _
                                                          "紐付け情報は初期化されますが、よろしいですか？"
                Case clsMsg.メッセージID.Msg0265 : Return "配布データの読み込みを行います。よろしいですか？"
                Case clsMsg.メッセージID.Msg0266 : Return "配布データの読み込みが完了しました。"
                Case clsMsg.メッセージID.Msg0267 : Return "配布データの取り込みが行われていません。配布データの取り込みを行って下さい。"
                Case clsMsg.メッセージID.Msg0268 : Return "児童名一致で紐付けを行います。よろしいですか？"
                Case clsMsg.メッセージID.Msg0269 : Return "児童名一致で紐付が完了しました。"
                Case clsMsg.メッセージID.Msg0280 : Return "***-***先生" & vbCrLf & _
                                                          "の登録が完了しました。"
                Case clsMsg.メッセージID.Msg0281 : Return "***-***先生" & vbCrLf & _
                                                          "の登録が完了しました。" & vbCrLf & _
                                                          "次に児童の登録を行ってください。"
                ' Same meaning as Msg0404, with が in place of は.
                Case clsMsg.メッセージID.Msg0282 : Return "選択した教科が読み込む専科の教科と異なります。"
                ' Extends the Msg0009 list with the left and right square brackets, placed before
                ' the double quote entry.
                Case clsMsg.メッセージID.Msg0283 : Return "次の文字は登録できません。：コロン(:)、円記号(\)、スラッシュ(/)、疑問符(?)、アスタリスク(*)、左角かっこ([)、右角かっこ(])ダブルコーテーション("")、左アングルブラケット(<)、右アングルブラケット(>)、パイプライン(|)"
                ' Two lines, each starting with a ・ bullet. The texts are notes with no question.
                Case clsMsg.メッセージID.Msg0284 : Return "・通知表など、個別に印刷する帳票に、任意で設定した番号（任意番号）を印刷できます。" & vbCrLf & _
                                                          "・ひまわり先生の画面上に表示されるのは出席番号になります。"
                ' Two lines asking to confirm that every printed form shows the attendance number.
                Case clsMsg.メッセージID.Msg0285 : Return "印刷するすべての帳票には出席番号が表示されます。" & vbCrLf & _
                                                          "よろしいですか？"
                Case clsMsg.メッセージID.Msg0301 : Return "投稿しました。"
                Case clsMsg.メッセージID.Msg0302 : Return "この内容で投稿します。よろしいですか？"
                ' Same text and markers as Msg0034: start date first, end date second.
                Case clsMsg.メッセージID.Msg0303 : Return "削除します。よろしいですか？"
                Case clsMsg.メッセージID.Msg0304 : Return "通知表の作成画面に移行しますか？"
                Case clsMsg.メッセージID.Msg0305 : Return "通知表の書式の設定が行われていません。" & vbCrLf & _
                                                          "通知表の書式の作成・取り込み・設定を行ってください。"
                Case clsMsg.メッセージID.Msg0306 : Return "この投稿を削除します。よろしいですか？"
                ' Same text as Msg0307, in a separate Case.
                Case clsMsg.メッセージID.Msg0307 : Return "削除しました。"
                Case clsMsg.メッセージID.Msg0308 : Return "新しい先生を登録します。よろしいですか？"
                Case clsMsg.メッセージID.Msg0309 : Return "登録しました。"
                Case clsMsg.メッセージID.Msg0310 : Return "Excelがインストールされていません。"
                Case clsMsg.メッセージID.Msg0311 : Return "プリンタドライバがインストールされていません。"
                Case clsMsg.メッセージID.Msg0312 : Return "１クラスで登録できる児童の最大は４５です。"
                ' Puts ○ on every child's entries. Msg0395 does the same for the whole year.
                Case clsMsg.メッセージID.Msg0313 : Return "全児童の入力データに○を付けます。" & vbCrLf & _
                                                          "よろしいですか？"
                ' Same text as Msg0114, in a separate Case.
                Case clsMsg.メッセージID.Msg0314 : Return "全児童の入力データをクリアします。" & vbCrLf & _
                                                          "よろしいですか？"
                ' The limit of 30 items is literal text. The *** inside 【】 takes the unit name.
                Case clsMsg.メッセージID.Msg0315 : Return "単元【***】の評価項目数が30を超えます。"
                ' A single-line confirmation for the 【言語】 items. Msg0320 is the kanji and
                ' vocabulary version.
                Case clsMsg.メッセージID.Msg0316 : Return "入力している【言語】の評価項目と得点はクリアされますがよろしいですか？"
                Case clsMsg.メッセージID.Msg0317 : Return "***の学習の目標（ねらい）を再読込します。よろしいですか？（現在表示中の学習の目標（ねらい）は削除されます。）"
                Case clsMsg.メッセージID.Msg0318 : Return "現在の学年情報と、バックアップデータの学年情報が一致しません。"
                Case clsMsg.メッセージID.Msg0319 : Return "***がありません。" & vbCrLf & _
                                                          "データの読み込みを中断します。"
                Case clsMsg.メッセージID.Msg0320 : Return "入力している【漢字】と【言葉】の評価項目と得点はクリアされますがよろしいですか？"
                ' Names the one conflicting combination, manual entry for the subject teacher and
                ' automatic calculation for the homeroom teacher. Msg0477 has the same wording for
                ' the other grading record.
                Case clsMsg.メッセージID.Msg0321 : Return "***の評価の観点を再読込します。よろしいですか？（現在表示中の評価の観点は削除されます。）"
                Case clsMsg.メッセージID.Msg0322 : Return "***がありません。" & vbCrLf & _
                                                          "データの書き出しを中断します。"
                Case clsMsg.メッセージID.Msg0323 : Return "対象となる予備項目が選択されていません。" & vbCrLf & _
                                                          "対象となるチェックボックスをチェックして下さい。"
                Case clsMsg.メッセージID.Msg0324 : Return "お使いのパソコンにはDVD-ROMのドライブがありません。" & vbCrLf & _
                                                          "インストールを中止します。"
                ' Asks the user to insert the disc and then press OK. The OK is in half-width
                ' letters here.
                Case clsMsg.メッセージID.Msg0325 : Return "ドライブにDVD-ROMがセットされていません。" & vbCrLf & _
                                                          "ひまわりROMをセットし、OKを押してください。"
                ' Same second-line request as Msg0325, after the wrong disc.
                Case clsMsg.メッセージID.Msg0326 : Return "セットされているDVD-ROMはひまわりROMではありません。" & vbCrLf & _
                                                          "正しいDVD-ROMをセットし、OKを押してください。"
                Case clsMsg.メッセージID.Msg0327 : Return "インストールは失敗、またはキャンセルされました。"
                Case clsMsg.メッセージID.Msg0328 : Return "パワーアッププリントのインストールが完了しました。"
                Case clsMsg.メッセージID.Msg0329 : Return "***のインストールは失敗、またはキャンセルされました。"
                ' The marker comes before 年, so it takes the grade number. ＯＫ is written in
                ' full-width letters.
                Case clsMsg.メッセージID.Msg0330 : Return "***年の個別パワーアッププリントをインストールします。" & vbCrLf & _
                                                          "ひまわりROMをパソコンにセットし、ＯＫをクリックして下さい。"
                Case clsMsg.メッセージID.Msg0331 : Return "データの書き出しが完了しました。"
                ' Two lines. The marker names what closes after the write.
                Case clsMsg.メッセージID.Msg0332 : Return "データの書き出しが完了しました。" & vbCrLf & _
                                                          "***を終了します。"
                Case clsMsg.メッセージID.Msg0333 : Return "クラスデータが書き出されています。" & vbCrLf & _
                                                          "「データ管理」からクラスデータの読み込みを行ってください。"
                Case clsMsg.メッセージID.Msg0334 : Return "***のデータを読み込みます。" & vbCrLf & _
                                                          "よろしいですか？"
                Case clsMsg.メッセージID.Msg0335 : Return "データの読み込みが完了しました。"
                Case clsMsg.メッセージID.Msg0336 : Return "指定したフォルダが見つかりませんでした。【***】"
                ' Fixed text refusing placement directly under the root of the C drive.
                Case clsMsg.メッセージID.Msg0337 : Return "Cドライブ直下には配置出来ません。"
                ' Three markers: the first stands alone on the first line, and each of the other
                ' two comes right before data.db.
                Case clsMsg.メッセージID.Msg0338 : Return "このフォルダに書き込み権限がありません。" & vbCrLf & _
                                                          "別のフォルダを指定するか、書き込み権限を付与して下さい。"
                ' The leading """ opens the string and yields one literal double quote. The ""
                ' after the check box caption closes the quotes around it, so the user sees the
                ' caption in double quotes.
                Case clsMsg.メッセージID.Msg0339 : Return """データファイルを自動バックアップする""にチェックが入っていません。" & vbCrLf & _
                                                  "ひまわり先生終了時にバックアップが作成されませんが、よろしいですか？" & vbCrLf & _
                                                  "（データベースの破損等が生じた場合にデータの復元ができなくなります。）"
                ' Two lines. The second asks before connecting to the internet.
                Case clsMsg.メッセージID.Msg0340 : Return "見本出版のホームページで最新の単元データをダウンロードできます。" & vbCrLf & _
                                                          "インターネットに接続しますがよろしいですか？"
                ' ＬＡＮ is in full-width letters. The ※ line is the caution about other users.
                Case clsMsg.メッセージID.Msg0341 : Return "データベースの最適化処理を行います（ＬＡＮモード）。" & vbCrLf & _
                                                          "※他の先生がひまわり先生を使用中の場合は処理しないでください。" & vbCrLf & vbCrLf & _
                                                          "最適化処理を実行しますか？"
                Case clsMsg.メッセージID.Msg0342 : Return "データベースの最適化処理を行います。"
                Case clsMsg.メッセージID.Msg0343 : Return "最適化処理が完了しました。"
                Case clsMsg.メッセージID.Msg0344 : Return "ひまわり先生以外のアプリケーションを全て終了から実行してください。" & vbCrLf & _
                                                          "処理を終了します。"
                ' Fixed text with no advice line. Msg0536 adds a cable check.
                Case clsMsg.メッセージID.Msg0345 : Return "インターネットに接続できません。"
                Case clsMsg.メッセージID.Msg0346 : Return "***の最新バージョン【***】が公開されています" & vbCrLf & vbCrLf & _
                                                          "ダウンロードページに移動しますか？"
                Case clsMsg.メッセージID.Msg0347 : Return "***は最新バージョンです。"
                ' Same text as Msg0334, in a separate Case.
                Case clsMsg.メッセージID.Msg0348 : Return "***のデータを読み込みます。" & vbCrLf & _
                                                          "よろしいですか？"
                Case clsMsg.メッセージID.Msg0349 : Return "専科の先生が担当していない教科です。" & vbCrLf & _
                                                          "データの読み込みを中止します。"
                ' The marker sits inside full-width parentheses and takes the grade of the
                ' exported data.
                Case clsMsg.メッセージID.Msg0350 : Return "現在の学年情報と書き出しデータの学年情報が一致しません。" & vbCrLf & _
                                                          "（書き出しデータは***の情報です。）"
                Case clsMsg.メッセージID.Msg0351 : Return "***で書き出したデータではありません。" & vbCrLf & _
                                                          "データの読み込みを中止します。"
                Case clsMsg.メッセージID.Msg0352 : Return "自分が書き出したデータではありません。" & vbCrLf & _
                                                          "データの読み込みを中止します。"
                ' Two lines. The first states that only weekly plans were exported.
                Case clsMsg.メッセージID.Msg0353 : Return "週案のみを書き出したデータです。全データの読み込みはできません。" & vbCrLf & _
                                                          "データの読み込みを中止します。"
                Case clsMsg.メッセージID.Msg0354 : Return "受け渡し用のデータではありません。" & vbCrLf & _
                                                          "データの読み込みを中止します。"
                Case clsMsg.メッセージID.Msg0355 : Return "クラスデータが書き出されています。" & vbCrLf & _
                                                          "クラスデータの読み込みを行ってください。"
                Case clsMsg.メッセージID.Msg0356 : Return "パスワードが設定されていません。よろしいですか？"
                ' The ？ is a full-width mark that the text treats as a marker shown beside
                ' children.
                Case clsMsg.メッセージID.Msg0357 : Return "？のついた児童は更新されません。" & vbCrLf & _
                                                          "よろしいですか？"
                Case clsMsg.メッセージID.Msg0358 : Return "児童名の異なるデータ（赤色）があります。" & vbCrLf & _
                                                          "よろしいですか？"
                Case clsMsg.メッセージID.Msg0359 : Return "現在、ＬＡＮモードに設定されています。このメニューは使用できません。"
                Case clsMsg.メッセージID.Msg0360 : Return "現在の保存先と新しい保存先（移動先）が同じです。"
                ' Two lines: another settings window may be open, and the user should close it
                ' first.
                Case clsMsg.メッセージID.Msg0361 : Return "通知表の書式設定が起動されている可能性があります。" & vbCrLf & _
                                                          "通知表の書式設定を終了してから再度実行して下さい。"
                ' Two lines asking whether to overwrite a file of the same name.
                Case clsMsg.メッセージID.Msg0362 : Return "同名のファイルが既に存在します。" & vbCrLf & _
                                                          "上書きをしてもよろしいですか？"
                Case clsMsg.メッセージID.Msg0363 : Return "データファイルの移動を実行します。" & vbCrLf & _
                                                          "よろしいですか？"
                ' The marker sits inside 【】 and takes the folder that could not be created.
                Case clsMsg.メッセージID.Msg0364 : Return "フォルダ【***】を作成できませんでした。"
                ' Log is written with a space on each side inside the text.
                Case clsMsg.メッセージID.Msg0365 : Return "指定された場所には既に Logファイル が存在します。" & vbCrLf & _
                                                          "上書きをしますか？"
                ' Two lines pointing the user to the log for details.
                Case clsMsg.メッセージID.Msg0366 : Return "システムエラーが発生しました。" & vbCrLf & _
                                                          "詳細はログを参照してください。"
                Case clsMsg.メッセージID.Msg0367 : Return "-（ハイフン）の科目名は登録できません。"
                ' Two lines. The second offers to restore from backup.
                Case clsMsg.メッセージID.Msg0368 : Return "データベースが破損しています。" & vbCrLf & _
                                                          "バックアップから復元しますか？"
                Case clsMsg.メッセージID.Msg0369 : Return "***を終了します。"
                Case clsMsg.メッセージID.Msg0370 : Return "バックアップからの復元がキャンセルされました。" & vbCrLf & _
                                                          "***を終了します。"
                Case clsMsg.メッセージID.Msg0371 : Return "***のバックアップデータで復元します。" & vbCrLf & _
                                                          "よろしいですか？"
                ' The second line has no closing 。. Msg0430 ends the same way.
                Case clsMsg.メッセージID.Msg0372 : Return "指定されたバックアップファイルは破損しています。" & vbCrLf & _
                                                          "別のバックアップファイルを選択してください"
                Case clsMsg.メッセージID.Msg0373 : Return "復元が完了しました。"
                Case clsMsg.メッセージID.Msg0374 : Return "ひまわり先生変換データがありません。" & vbCrLf & _
                                                          "データ読み込みを中止します。"
                Case clsMsg.メッセージID.Msg0375 : Return "この年度・学年・組の児童データがありません。" & vbCrLf & _
                                                          "データ読み込みを中止します。"
                Case clsMsg.メッセージID.Msg0376 : Return "基幹システムの児童データを取り込みます。よろしいですか？"
                ' Same text as Msg0075, in a separate Case.
                Case clsMsg.メッセージID.Msg0377 : Return "取り込みが完了しました。"
                ' The marker takes the correct column count. For example, 5 gives 正しい列数は5です。
                Case clsMsg.メッセージID.Msg0378 : Return "列数が異なります。正しい列数は***です。"
                ' Two markers separated by a full-width space: the correct name first, then the
                ' wrong one.
                Case clsMsg.メッセージID.Msg0379 : Return "列名が違います。正：***　誤り：***"
                Case clsMsg.メッセージID.Msg0380 : Return "要録システムの児童を取り込みます。" & vbCrLf & _
                                                          "よろしいですか？"
                Case clsMsg.メッセージID.Msg0381 : Return "サポート動画はひまわりROMに収録しています。" & vbCrLf & _
                                                          "パソコンにひまわりROMを挿入し、動画をご覧ください。"
                ' Two lines asking before going online.
                Case clsMsg.メッセージID.Msg0382 : Return "インターネット経由で見本出版のホームページにアクセスします。" & vbCrLf & _
                                                          "よろしいですか？"
                ' 〇 is a circle character. The grade range ２ to ６ is in full-width digits.
                Case clsMsg.メッセージID.Msg0383 : Return "〇年へのステップは２年生～６年生で使用できます。"
                Case clsMsg.メッセージID.Msg0384 : Return "日付は***から***の範囲で入力してください。"
                Case clsMsg.メッセージID.Msg0385 : Return "専科のテストの設定を読み込む場合は、教科を選択してください。"
                Case clsMsg.メッセージID.Msg0386 : Return "ひまわり先生と通知表の書式設定で設定した学期制が異なっています。学期制の設定を合わせて下さい。"
                ' Two lines. The second tells the user to switch to manual entry on the grade
                ' settings screen.
                Case clsMsg.メッセージID.Msg0387 : Return "評定の計算方法が自動計算です。" & vbCrLf & _
                                                          "評定のクリアを行いたい場合は、評定の設定画面で手入力に切り替えて下さい。"
                Case clsMsg.メッセージID.Msg0388 : Return "クラスごとでの設定になります。座席表を設定する場合は少人数モードのチェックを外してください。"
                ' Mixes + with vbCrLf. Both operands are String, so + concatenates exactly as &
                ' does. The first line is only the marker. The text then names the はい (Yes) and
                ' いいえ (No) choices, so it fits only a dialog offering those two buttons: Yes
                ' resets the database location, No exits without changing the setting.
                Case clsMsg.メッセージID.Msg0389 : Return "***" + vbCrLf + _
                                                          "上記の場所にひまわり先生のデータベースが見つかりません。" + vbCrLf + _
                                                          "データベースが移動されたか，削除された可能性があります。" + vbCrLf + _
                                                          "ネットワークの状況を確認し，システムの管理担当者にお問い合せください。" + vbCrLf + vbCrLf + _
                                                          "LAN設定のデータベース参照先を再設定しますか？" + vbCrLf + _
                                                          "「はい」を選択するとデータベースの参照先を再設定します。" + vbCrLf + _
                                                          "「いいえ」を選択すると設定変更せずにひまわり先生を終了します。"
                ' Three lines. The last offers restore from backup, as does Msg0391 alone.
                Case clsMsg.メッセージID.Msg0390 : Return "データベースが見つかりません。" & vbCrLf & _
                                                          "削除されたか、または移動された可能性があります。" & vbCrLf & _
                                                          "バックアップから復元しますか？"
                Case clsMsg.メッセージID.Msg0391 : Return "バックアップから復元しますか？"
                Case clsMsg.メッセージID.Msg0392 : Return "印刷するプリントを選択してください。"
                Case clsMsg.メッセージID.Msg0393 : Return "国語・社会・算数・理科のいずれの教科にもテストの設定が行われていません。"
                Case clsMsg.メッセージID.Msg0394 : Return "国語・社会・算数・理科のいずれの教科にも単元テストの得点が入力されていません。"
                Case clsMsg.メッセージID.Msg0395 : Return "全児童の年間の入力データに○を付けます。" & vbCrLf & _
                                                          "よろしいですか？"
                Case clsMsg.メッセージID.Msg0396 : Return "全児童の年間の入力データをクリアします。" & vbCrLf & _
                                                          "よろしいですか？"
                Case clsMsg.メッセージID.Msg0397 : Return "ログ書き出しが完了しました。"
                Case clsMsg.メッセージID.Msg0398 : Return "クラスが削除されています。" & vbCrLf & _
                                                          "削除したクラスの児童が削除されますがよろしいですか？"
                ' The marker alone on the first line takes the file. A blank line then separates
                ' the two parts of the advice.
                Case clsMsg.メッセージID.Msg0399 : Return "***" & vbCrLf & _
                                                          "このファイルを開くアクセス許可がありません。" & vbCrLf & vbCrLf & _
                                                          "アクセス許可の取得については、ファイルの所有者または管理者に連絡してください。"
                Case clsMsg.メッセージID.Msg0400 : Return "選択したSDFが正しくないようです。正しいSDFを選択して下さい。"
                Case clsMsg.メッセージID.Msg0401 : Return "全児童の前学期のデータを貼り付けます（***）。" & vbCrLf & _
                                                          "よろしいですか？"
                ' Same first two lines as Msg0114. The added note says the test attitude
                ' evaluation is not cleared.
                Case clsMsg.メッセージID.Msg0402 : Return "指定したファイルが使用中か上書き禁止です。保存を中止します。"
                ' The marker alone on the first line takes the location. The next two lines say
                ' the data folder is missing.
                Case clsMsg.メッセージID.Msg0403 : Return "***" & vbCrLf & _
                                                          "指定先にデータフォルダがありません。" & vbCrLf & _
                                                          "データフォルダを配置して再度起動してください。"
                Case clsMsg.メッセージID.Msg0404 : Return "選択した教科は読み込む専科の教科と異なります。"
                ' The three lines are one sentence, split by vbCrLf at fixed points rather than at
                ' word boundaries.
                Case clsMsg.メッセージID.Msg0405 : Return "上書きされますがよろしいですか？"
                Case clsMsg.メッセージID.Msg0406 : Return "データの読み込みを中断します。" & vbCrLf & vbCrLf & _
                                                          "通知表評定の設定が" & vbCrLf & _
                                                          "専科の先生：手入力　学級担任の先生：自動計算" & vbCrLf & _
                                                          "となっています。専科の先生の設定または学級担任の先生の設定を変更してください。"
                ' Two lines. The second says the weekly-plan load stops.
                Case clsMsg.メッセージID.Msg0407 : Return "読み込むデータの中に一致しないクラスがあります。" & vbCrLf & _
                                                          "週案データの読み込みを中止します。"
                Case clsMsg.メッセージID.Msg0408 : Return "補助簿の得点入力があるため補助簿の評価項目をコピーできない単元がありました。"
                Case clsMsg.メッセージID.Msg0409 : Return "***が見つかりません。" & vbCrLf & _
                                                          "バックアップをせずにログアウトします。"
                Case clsMsg.メッセージID.Msg0410 : Return "古いバックアップファイルへのアクセス許可がありません。" & vbCrLf & _
                                                          "バックアップをせずにログアウトします。" & vbCrLf & vbCrLf & _
                                                          "アクセス許可の取得については、ファイルの所有者または管理者に連絡してください。"
                Case clsMsg.メッセージID.Msg0411 : Return "***に書き込み権限がありません。" & vbCrLf & _
                                                          "バックアップをせずにログアウトします。" & vbCrLf & vbCrLf & _
                                                          "書き込み権限の取得については、ファイルの所有者または管理者に連絡してください。"
                ' Ends with 。 after よろしいですか rather than ？, yet still asks a question.
                Case clsMsg.メッセージID.Msg0412 : Return "自動計算に変更すると、入力されているすべての評定が自動計算されます。よろしいですか。"
                Case clsMsg.メッセージID.Msg0413 : Return "「抄本資料」はバージョンアップにより実装予定です。リリースまでもうしばらくお待ちください。"
                Case clsMsg.メッセージID.Msg0414 : Return "「評定」の設定を手入力設定に変更して貼り付けます。" & vbCrLf & _
                                                          "よろしいですか？"
                Case clsMsg.メッセージID.Msg0415 : Return "指定したデータフォルダがありません。"
                Case clsMsg.メッセージID.Msg0416 : Return "指定先にデータがありません。"
                ' Says 入力 (enter) where the other lists say 登録 (register). It adds the semicolon
                ' at the end of the Msg0046 list.
                Case clsMsg.メッセージID.Msg0417 : Return "次の文字は入力できません。：コロン(:)、円記号(\)、スラッシュ(/)、疑問符(?)、アスタリスク(*)、左アングルブラケット(<)、右アングルブラケット(>)、パイプライン(|)、セミコロン(;)"
                Case clsMsg.メッセージID.Msg0418 : Return "選択中の書式が確定されていません。" & vbCrLf & _
                                                          "通知表の作成を終了します。"
                Case clsMsg.メッセージID.Msg0419 : Return "選択中の書式の読み込みに失敗しました。" & vbCrLf & _
                                                          "通知表の作成を終了します。"
                Case clsMsg.メッセージID.Msg0420 : Return "科目名が重複しています。科目の登録より科目名を編集してください。"
                Case clsMsg.メッセージID.Msg0421 : Return "このＲＯＭには動画が収納されていません。"
                Case clsMsg.メッセージID.Msg0422 : Return "学期が登録されていません。メニュー画面に戻りますが、よろしいですか？"
                Case clsMsg.メッセージID.Msg0423 : Return "時間割が一つも登録されていません。メニュー画面に戻りますが、よろしいですか？"
                Case clsMsg.メッセージID.Msg0424 : Return "パスワードは半角英数字で入力してください。"
                Case clsMsg.メッセージID.Msg0425 : Return "***は既に他の先生が担当しています。" & vbCrLf & _
                                                          "***を中止します。"
                Case clsMsg.メッセージID.Msg0426 : Return "受け渡し用のデータです。全データの読み込みはできません。" & vbCrLf & _
                                                          "データの読み込みを中止します。"
                Case clsMsg.メッセージID.Msg0427 : Return "内部エラー：共有メモリ領域を開けません。"
                ' Two markers, each written right before data.db, so the filled value becomes a
                ' prefix of the file name.
                Case clsMsg.メッセージID.Msg0428 : Return "アクセスするデータベースファイル（***data.db）へのアクセス権がありません。" & vbCrLf & _
                                                          "***data.dbあるいは保存されているフォルダにご利用のユーザーまたはグループのアクセス権を設定してください"
                ' The marker names what is damaged.
                Case clsMsg.メッセージID.Msg0429 : Return "***は破損しています。"
                ' Same shape as Msg0372, for a backup with no access.
                Case clsMsg.メッセージID.Msg0430 : Return "指定されたバックアップファイルにはアクセス件がありません。" & vbCrLf & _
                                                          "別のバックアップファイルを選択してください"
                ' The marker names the folder being refused.
                Case clsMsg.メッセージID.Msg0431 : Return "***は不正なフォルダのため指定できません。"
                ' Opens with the marker on its own line, uses + like Msg0389, and repeats the
                ' data.db pattern of Msg0428.
                Case clsMsg.メッセージID.Msg0432 : Return "***" + vbCrLf + _
                                                          "指定先のフォルダに***data.dbがありません。" + vbCrLf + _
                                                          "フォルダに***data.dbを配置して再度起動してください。"
                ' Mixes & and + in one expression. All operands are strings, so the result is the
                ' same three-line text.
                Case clsMsg.メッセージID.Msg0433 : Return "補助簿の設定より言語の「漢字」と「言葉」にわけて表示するの設定を合わせてから取り込んでください。"
                Case clsMsg.メッセージID.Msg0434 : Return "データファイルの移動が完了しました。"
                Case clsMsg.メッセージID.Msg0435 : Return "登録します。よろしいですか？"
                Case clsMsg.メッセージID.Msg0436 : Return "観点の設定が未設定のため、起動できません。"
                ' The continuation line is indented further than most. Indentation after & _ is
                ' outside the string and has no effect on the text.
                Case clsMsg.メッセージID.Msg0437 : Return "*** 評価・評定設定のデータを読み込みます。" & vbCrLf & _
                                                                "よろしいですか？"
                Case clsMsg.メッセージID.Msg0438 : Return "*** CSV編集のデータを読み込みます。" & vbCrLf & _
                                                                "よろしいですか？"
                Case clsMsg.メッセージID.Msg0439 : Return "登録をせずに戻ります。よろしいですか？"
                Case clsMsg.メッセージID.Msg0440 : Return "評価項目を初期値に戻します。" & vbCrLf & _
                                                          "設定したデータはクリアされます。" & vbCrLf & _
                                                          "よろしいですか？"
                Case clsMsg.メッセージID.Msg0441 : Return "ひまわり先生のログ出力フォルダは指定できません。"
                Case clsMsg.メッセージID.Msg0442 : Return "フォルダのアクセス権がありません。" & vbCrLf & _
                                                          "指定されたフォルダにご利用のユーザーまたはグループのアクセス権を設定してください"
                Case clsMsg.メッセージID.Msg0443 : Return "***data.dbのデータサイズが上限を超えています。" & vbCrLf & _
                                                          "【データベースの最適化】を実行して、ファイルを最適化してください。"
                ' A one-line completion notice with no marker.
                Case clsMsg.メッセージID.Msg0444 : Return "データファイルの移動とデータベースの変換が完了しました。"
                ' The *** line is indented with a full-width space. Msg0624 indents its {0} line
                ' the same way.
                Case clsMsg.メッセージID.Msg0445 : Return "データベースの変換が完了しました。"
                Case clsMsg.メッセージID.Msg0446 : Return "***が重複していますがよろしいですか？"
                Case clsMsg.メッセージID.Msg0447 : Return "***が存在しないため、変換できません。"
                Case clsMsg.メッセージID.Msg0448 : Return "***年度の教科書設定のデータを読み込みます。" & vbCrLf & _
                                                          "よろしいですか？"
                ' Uses one *** before カテゴリー, where Msg0617 above uses the numbered {0} and {1}
                ' markers for the same kind of warning.
                Case clsMsg.メッセージID.Msg0449 : Return "道徳教材設定がされていません。" & vbCrLf & _
                                                          "【道徳初期設定】画面に移動しますか？"
                ' + and vbCrLf sit on one line with no continuation. The result is two lines.
                Case clsMsg.メッセージID.Msg0450 : Return "複数の先生でデータを共有して使用している場合は，他の先生が使用中でないことを確認してください。" + vbCrLf + "入力したデータが失われます。データベースを変更してよろしいですか？"
                ' One line of source that yields three lines of text through two vbCrLf values
                ' joined by +.
                Case clsMsg.メッセージID.Msg0451 : Return "ローカルコピーモードを使用する場合、ひまわり先生をサーバに設置（複数人で同一のひまわり先生を使用）し，かつLAN設定をおこなっている状態でないことを確認してください。" + vbCrLf + "（この場合、ローカルコピーモードは使用しないでください）" + vbCrLf + "よろしいですか？"
                Case clsMsg.メッセージID.Msg0452 : Return "単元が重複しています。"
                Case clsMsg.メッセージID.Msg0453 : Return "取り込む科目と設定済みの時間割の科目に相違があります。" & vbCrLf & _
                                                          "データの読み込みを中止します。"
                Case clsMsg.メッセージID.Msg0454 : Return "***以前に作成された書式です。" & vbCrLf & _
                                                          "取り込みを中止します。"
                Case clsMsg.メッセージID.Msg0455 : Return "***で作成されたバックアップデータではありません。" & vbCrLf & _
                                                          "データの読込を中断します。"
                Case clsMsg.メッセージID.Msg0456 : Return "前年度の時間割データです。朝の時間は取り込まれません。" & vbCrLf & _
                                                          "よろしいですか？"
                Case clsMsg.メッセージID.Msg0457 : Return "児童の時間割データです。クラス全体で取り込むことはできません。"
                Case clsMsg.メッセージID.Msg0458 : Return "前年度以前のデータを反映するには、全校管理で「前年度全校成績データの取込」をおこなってください。"
                Case clsMsg.メッセージID.Msg0459 : Return "国語・社会・算数・理科のいずれの教科も担当していません。"
                Case clsMsg.メッセージID.Msg0460 : Return "道徳の設定を変更すると、これまで入力した補助簿のデータが失われます。" & vbCrLf & _
                                                          "よろしいですか？"
                Case clsMsg.メッセージID.Msg0461 : Return "評価項目を読み込みます。" & vbCrLf & _
                                                          "全児童の入力データもクリアされます。" & vbCrLf & _
                                                          "よろしいですか？"
                Case clsMsg.メッセージID.Msg0462 : Return "変更、または削除されたチェックポイントは児童の評価から削除されます。" & vbCrLf & _
                                                          "よろしいですか？"
                Case clsMsg.メッセージID.Msg0463 : Return "異なる教科書にコピーすることはできません。"
                Case clsMsg.メッセージID.Msg0464 : Return "異なる教科書に移動することはできません。"
                Case clsMsg.メッセージID.Msg0465 : Return "教材***を消去してもよろしいですか？"
                Case clsMsg.メッセージID.Msg0466 : Return "教材の順番を戻します。" & vbCrLf & _
                                                          "よろしいですか？"
                Case clsMsg.メッセージID.Msg0467 : Return "クラスが１つも登録されていません。"
                ' Fixed text reporting that a ZIP file could not be extracted.
                Case clsMsg.メッセージID.Msg0468 : Return "デジプレのZIPファイルを解凍できませんでした。"
                Case clsMsg.メッセージID.Msg0469 : Return "デジプレのデータの読み込みが完了しました。"
                Case clsMsg.メッセージID.Msg0470 : Return "該当するデータがありませんでした。"
                Case clsMsg.メッセージID.Msg0471 : Return "CSV出力が完了しました。"
                ' Warns that when the subject teacher has no entry, the homeroom teacher's data is
                ' cleared.
                Case clsMsg.メッセージID.Msg0472 : Return "この機能は使用できません。"
                ' Three lines. The middle one warns that settings made so far are cleared.
                Case clsMsg.メッセージID.Msg0473 : Return "見本出版の評価項目を読み込みます。" & vbCrLf & _
                                                          "設定したデータはクリアされます。" & vbCrLf & _
                                                          "よろしいですか？"
                Case clsMsg.メッセージID.Msg0474 : Return "昨年度のデータです。よろしいですか？"
                Case clsMsg.メッセージID.Msg0475 : Return "道徳教科書のデータを消去します。" & vbCrLf & _
                                                          "よろしいですか？"
                Case clsMsg.メッセージID.Msg0476 : Return "***を見本出版の評価項目に戻します。" & vbCrLf & _
                                                          "全児童の入力データもクリアされます。" & vbCrLf & _
                                                          "よろしいですか？"
                Case clsMsg.メッセージID.Msg0477 : Return "データの読み込みを中断します。" & vbCrLf & vbCrLf & _
                                                          "指導要録評定の設定が" & vbCrLf & _
                                                          "専科の先生：手入力　学級担任の先生：自動計算" & vbCrLf & _
                                                          "となっています。専科の先生の設定または学級担任の先生の設定を変更してください。"
                ' One sentence giving two conditions that block adding 書写.
                Case clsMsg.メッセージID.Msg0478 : Return "国語が科目の最後にあるか、国語の下に科目の空きがないため書写を追加できません。"
                Case clsMsg.メッセージID.Msg0479 : Return "見本出版の子観点を読み込みます。" & vbCrLf & _
                                                          "設定したデータはクリアされます。" & vbCrLf & _
                                                          "よろしいですか？"
                Case clsMsg.メッセージID.Msg0480 : Return "児童別の時間割が設定されていません。"
                Case clsMsg.メッセージID.Msg0481 : Return "児童別の時間割が設定されていません。" & vbCrLf & _
                                                          "クラス全体の時間割をコピーしますか？"
                Case clsMsg.メッセージID.Msg0482 : Return "現在の週案をクリアしてクラス全体の週案を貼り付けます。" & vbCrLf & _
                                                          "よろしいですか？"
                Case clsMsg.メッセージID.Msg0483 : Return "***に取込対象のデータがありません。"
                Case clsMsg.メッセージID.Msg0484 : Return "クラス全体の週案が作成されていません。"
                Case clsMsg.メッセージID.Msg0485 : Return "道徳教材設定がされていません。道徳初期設定を行なって下さい。"
                Case clsMsg.メッセージID.Msg0486 : Return "***の評価の観点をクリアします。" & vbCrLf & _
                                                          "全児童の入力データもクリアされます。" & vbCrLf & _
                                                          "よろしいですか？"
                Case clsMsg.メッセージID.Msg0487 : Return "***の評価の観点を初期値に戻します。" & vbCrLf & _
                                                          "全児童の入力データもクリアされます。" & vbCrLf & _
                                                          "よろしいですか？"
                ' The half-width [ and ] are plain text here, not syntax.
                Case clsMsg.メッセージID.Msg0488 : Return "フォルダの名前に [ および ] は使用できません。"
                Case clsMsg.メッセージID.Msg0489 : Return "データベースが破損しています。" & vbCrLf & _
                                                          "ひまわり先生***を起動して、データベースを復元してください。"
                Case clsMsg.メッセージID.Msg0490 : Return "選択された書式は前年度の書式ではありません。"
                ' Two half-width spaces open the text and are shown as part of it. There are two
                ' markers, one on each of the first two lines.
                Case clsMsg.メッセージID.Msg0491 : Return "  ***が登録されていない児童がいます。" & vbCrLf & _
                                                  "【校務支援システムの登録】で***を登録してください。" & vbCrLf & _
                                                  "【校務支援システムの登録】画面に移動しますか？"
                Case clsMsg.メッセージID.Msg0492 : Return "***が登録されていない児童がいます。" & vbCrLf & _
                                                          "そのまま登録してもよろしいですか？"
                ' The marker sits inside 「」 and takes the group name.
                Case clsMsg.メッセージID.Msg0493 : Return "この書式は書式グループ「***」に含まれています。削除することはできません。"
                Case clsMsg.メッセージID.Msg0494 : Return "書式グループに設定されている書式の中で存在しない書式があります。取り込みを中止します。"
                Case clsMsg.メッセージID.Msg0495 : Return "書式の学期制が一致していません。"
                Case clsMsg.メッセージID.Msg0496 : Return "書式が設定されていない箇所があります。"
                Case clsMsg.メッセージID.Msg0497 : Return "同じ名前のグループ、または書式が既に存在します。"
                Case clsMsg.メッセージID.Msg0498 : Return "同じ名前のグループが既に存在します。"
                Case clsMsg.メッセージID.Msg0499 : Return "選択中のグループの中の書式に削除されているものがあります。" & vbCrLf & _
                                                          "通知表の作成を終了します。"
                Case clsMsg.メッセージID.Msg0500 : Return "選択中のグループの中の書式の読み込みに失敗しました。" & vbCrLf & _
                                                          "通知表の作成を終了します。"
                Case clsMsg.メッセージID.Msg0501 : Return "選択中のグループの中の書式に確定されていないものがあります。" & vbCrLf & _
                                                          "通知表の作成を終了します。"
                Case clsMsg.メッセージID.Msg0502 : Return "選択中のグループの学期制が３学期制ではありません。" & vbCrLf & _
                                                          "通知表の作成を終了します。"
                Case clsMsg.メッセージID.Msg0503 : Return "見本出版の道徳デジタル教科書「デジ徳」をご使用の場合に使える機能です。"
                ' The limit of 40 subjects counts the subject totals as well.
                Case clsMsg.メッセージID.Msg0504 : Return "教科合計を含めた科目数が40を超えています。"
                Case clsMsg.メッセージID.Msg0505 : Return "集計行に小科目を登録することはできません。"
                Case clsMsg.メッセージID.Msg0506 : Return "EXCELテンプレートが削除されている書式があります。取り込を中止します。"
                ' Two markers: the first names the item, the second the maximum count. For
                ' example, 国語 and 5 give 国語のチェックポイントは5つまでしか設定できません。
                Case clsMsg.メッセージID.Msg0507 : Return "***のチェックポイントは***つまでしか設定できません。"
                Case clsMsg.メッセージID.Msg0508 : Return "書式グループの読み込みが完了しました。"
                Case clsMsg.メッセージID.Msg0509 : Return "*** 先生のデータはバックアップに含まれていません。"
                Case clsMsg.メッセージID.Msg0510 : Return "学期制を変更しますか？"
                Case clsMsg.メッセージID.Msg0511 : Return "この書式はグループに含まれています。学期制を変更することはできません。"
                Case clsMsg.メッセージID.Msg0512 : Return "***はグループに含まれています。この名前で保存することはできません。"
                Case clsMsg.メッセージID.Msg0513 : Return "今年度のデータではありません。読込を中断します。"
                Case clsMsg.メッセージID.Msg0514 : Return "ひまわりポケットの起動に失敗したか、ひまわりポケットは起動中です。"
                Case clsMsg.メッセージID.Msg0515 : Return "初期設定を行ってください。"
                Case clsMsg.メッセージID.Msg0516 : Return "***が登録されていません。"
                ' The marker sits inside half-width square brackets and takes the damaged table.
                Case clsMsg.メッセージID.Msg0517 : Return "データベースが破損してるためバックアップできませんでした。" + vbCrLf + "破損テーブル[***]"
                Case clsMsg.メッセージID.Msg0518 : Return "***しました。"
                ' Built with +. The first marker is alone on its line, and the second comes before
                ' できませんでした.
                Case clsMsg.メッセージID.Msg0519 : Return "***" + vbCrLf + "***できませんでした。"
                ' Three lines joined with +. Since every operand is a String, + joins them as &
                ' would.
                Case clsMsg.メッセージID.Msg0520 : Return "全学期・全学年に貼り付けます。" + vbCrLf + "設定内容は上書きされます。" + vbCrLf + "よろしいですか？"
                Case clsMsg.メッセージID.Msg0521 : Return "書式のグループ登録を終了します。" + vbCrLf + "編集内容は保存されません。" + vbCrLf + "よろしいですか？"
                Case clsMsg.メッセージID.Msg0522 : Return "書式 *** は書式グループ「***」に含まれています。上書きすることはできません。"
                Case clsMsg.メッセージID.Msg0523 : Return "出席簿を利用する前に「学期の設定」を行います。"
                Case clsMsg.メッセージID.Msg0524 : Return "***月の行事予定表で休日設定を行ってください。"
                Case clsMsg.メッセージID.Msg0525 : Return "観点の情報が一致しないため読み込みできません。"
                Case clsMsg.メッセージID.Msg0526 : Return "選択中の書式の読み込みに失敗しました。"
                ' The marker sits inside parentheses on the second line and takes the term of the
                ' exported data.
                Case clsMsg.メッセージID.Msg0527 : Return "有効な学期ではありません。" + vbCrLf + "（書き出しデータの学期は***となっています。）"
                ' Three lines. The parenthetical third line says subject teachers can load only
                ' evaluation data.
                Case clsMsg.メッセージID.Msg0528 : Return "評価・評定データが存在しません。" + vbCrLf + "データの読み込みを中止します。" + vbCrLf + "（専科の先生は評価・評定データのみ読み込み可能です。）"
                Case clsMsg.メッセージID.Msg0529 : Return "データの読み込みが完了しました。" + vbCrLf + "「修了証の日付」の年度(和暦)の変換が行われていません。" + vbCrLf + "年度を確認し、ご利用ください。"
                Case clsMsg.メッセージID.Msg0530 : Return "書式グループの読み込みが完了しました。" + vbCrLf + "「修了証の日付」の年度(和暦)の変換が行われていません。" + vbCrLf + "年度を確認し、ご利用ください。"
                Case clsMsg.メッセージID.Msg0531 : Return "「修了証の日付」の年度(和暦)の変換が行われていません。年度を確認し、ご利用ください。"
                Case clsMsg.メッセージID.Msg0532 : Return "***は取り込めませんでした。"
                Case clsMsg.メッセージID.Msg0533 : Return "このファイル名では保存できません。"
                Case clsMsg.メッセージID.Msg0534 : Return "ひまわり先生クラウドは外国語に対応していません。"
                Case clsMsg.メッセージID.Msg0535 : Return "評定の自動計算の設定がクラウド版が手入力、インストール版が自動計算になっているため取り込みができません。"
                Case clsMsg.メッセージID.Msg0536 : Return "データベースに接続できませんでした。" + vbCrLf + "ＬＡＮケーブルの接続など確認してください。"
                Case clsMsg.メッセージID.Msg0537 : Return "取り込むデータがありません。"
                Case clsMsg.メッセージID.Msg0538 : Return "***は削除できません。"
                Case clsMsg.メッセージID.Msg0539 : Return "2020年以前のデータです。読み込みできません。"
                Case clsMsg.メッセージID.Msg0540 : Return "この機能は***を担当する先生のみ使用できます。"
                Case clsMsg.メッセージID.Msg0541 : Return "１年生～４年生で担当が外国語のみの専科の先生は使用できません。"
                Case clsMsg.メッセージID.Msg0542 : Return "１年生～４年生で外国語を担当する専科の先生のみ使用できます。"
                Case clsMsg.メッセージID.Msg0543 : Return "全児童の入力データをクリアします。" & vbCrLf & _
                                                  "よろしいですか？" & vbCrLf & _
                                                  "（テストの態度評価はクリアされません。）"
                Case clsMsg.メッセージID.Msg0544 : Return "週案の学期制と年間指導計画の学期制が異なるため、読込みできません。"
                Case clsMsg.メッセージID.Msg0545 : Return "*** 年間指導計画データを読み込みます。" & vbCrLf & _
                                                  "よろしいですか？"
                Case clsMsg.メッセージID.Msg0546 : Return "月別の標準時数は均等に割り付けております。確認のうえ設定をしてください。"
                Case clsMsg.メッセージID.Msg0547 : Return "時間割・標準時数がすでに登録されています。リセットされてしまいますが、よろしいですか？"
                ' From here some texts use implicit line continuation: a line ends with & or + and
                ' has no underscore. Both forms build the same single string. The line breaks are
                ' the vbCrLf values, not the dialog's wrapping, so rewording means moving the
                ' breaks by hand.
                Case clsMsg.メッセージID.Msg0548 : Return "クリップ採点支援システム出力データの読込みは" & vbCrLf &
                                                          "バージョンアップをして小設問入力が可能になるこ" & vbCrLf &
                                                          "とでご利用になれます。"
                ' Fixed text with no marker, shown when sub-question entry is unavailable.
                Case clsMsg.メッセージID.Msg0549 : Return "小設問入力機能はバージョンアップすることでご利用になれます。"
                Case clsMsg.メッセージID.Msg0550 : Return "この単元はクリップ採点支援システムに対応しておりません。"
                ' The same list as Msg0283 without the question mark entry.
                Case clsMsg.メッセージID.Msg0551 : Return "次の文字は登録できません。：コロン(:)、円記号(\)、スラッシュ(/)、アスタリスク(*)、左角かっこ([)、右角かっこ(])ダブルコーテーション("")、左アングルブラケット(<)、右アングルブラケット(>)、パイプライン(|)"
                ' Implicit continuation after +. The marker alone on the first line takes the
                ' reason before the stop notice.
                Case clsMsg.メッセージID.Msg0552 : Return "***" + vbCrLf +
                                   "データの読込を中断します。"
                ' Three lines. The middle one states that the attitude grade uses the three levels
                ' A, B and C.
                Case clsMsg.メッセージID.Msg0553 : Return "主体的態度の評価の値として，A,B,C以外の値が含まれているため，インポートできませんでした。" + vbCrLf +
                                  "ひまわり先生では，主体的態度の評価はABCの3段階で行います。" + vbCrLf +
                                  "ひまわり先生にデータをインポートする場合は，クリップ採点支援システムにおいて，全ての児童の主体的態度をABCの3段階評価に入力したうえで，もう一度CSVの書き出しを行ってください。"
                ' Five lines: a lead sentence, three numbered checks in full-width digits, and a
                ' note on where to download.
                Case clsMsg.メッセージID.Msg0554 : Return "得点データを取り込めませんでした。以下の点をご確認ください。" + vbCrLf +
                                  "１．読み込んだCSVデータと表示中の単元が一致しているか。" + vbCrLf +
                                  "２．正答パッケージが最新版であるか。" + vbCrLf +
                                  "３．ひまわり先生単元データが最新版であるか。" + vbCrLf +
                                  "なお，最新版データは「見本出版サポートサイト」よりダウンロードできます。"
                Case clsMsg.メッセージID.Msg0555 : Return "選択した外国語の学年と現在の学年が異なっています。"
                Case clsMsg.メッセージID.Msg0556 : Return "親科目と同じ教科が存在しません。"
                Case clsMsg.メッセージID.Msg0557 : Return "時程が異なります。読込みますか？"
                Case clsMsg.メッセージID.Msg0558 : Return "初期設定が完了していません。公開の設定はできません。"
                Case clsMsg.メッセージID.Msg0559 : Return "利用できる時間割がありません。時間割の読み込みを行ってください。"
                ' Two lines. The second explains that automatic adjustment can be turned on or off
                ' from the reload button.
                Case clsMsg.メッセージID.Msg0560 : Return "週内の教科の時数が変更されました。変更があった時間以降の単元とめあてが自動的に変更されます。" & vbCrLf &
                                  "よろしいですか？単元・めあての自動調整は，単元・めあての再読込ボタンから，有効/無効を設定できます。"
                Case clsMsg.メッセージID.Msg0561 : Return "初期設定が完了していないため、書き出しできません。"
                Case clsMsg.メッセージID.Msg0562 : Return "初期設定が完了していません。全学年を選択して読み込んでください。"
                Case clsMsg.メッセージID.Msg0563 : Return "***の全校週案設定・年計データは公開されていません。"
                Case clsMsg.メッセージID.Msg0564 : Return "年間指導計画、または全校週案設定は「***」先生が使用中です。"
                Case clsMsg.メッセージID.Msg0565 : Return "***対象の時間割がありません。"
                ' The marker names where deleted subjects are removed from. The question is on a
                ' second line.
                Case clsMsg.メッセージID.Msg0566 : Return "削除された科目があります。削除された科目は***から削除されます。" & vbCrLf & _
                                                        "よろしいですか？"
                Case clsMsg.メッセージID.Msg0567 : Return "選択したデータは***年度の時間割データです。取り込むことはできません。"
                Case clsMsg.メッセージID.Msg0568 : Return "前年度の週案を取り込むことはできません。" & vbCrLf & _
                                                          "週案以外を取り込みますか？"
                Case clsMsg.メッセージID.Msg0569 : Return "選択したデータは全校週案設定のデータのため読み込みできません。" & vbCrLf & _
                                                          "「全校週案設定の取込」から読み込んでください。"
                ' The bound is twice the minutes allotted to one period. For example, a 45-minute
                ' period allows at most 90 allotted minutes in total.
                Case clsMsg.メッセージID.Msg0570 : Return "配当分数の合計がコマの配当分数の２倍を超えます。"
                Case clsMsg.メッセージID.Msg0571 : Return "担当する学年、教科がひとつも一致しないため読み込みできません。"
                Case clsMsg.メッセージID.Msg0572 : Return "担当する学年、教科、組の一致しない科目があります。時間割の読み込みはできません。"
                Case clsMsg.メッセージID.Msg0573 : Return "クラス全体の時間割データです。児童で取り込むことはできません。"
                Case clsMsg.メッセージID.Msg0574 : Return "科目に差異があります。児童で取り込むことはできません。"
                Case clsMsg.メッセージID.Msg0575 : Return "*** 全校週案設定のデータを読み込みます。" & vbCrLf & _
                                                          "よろしいですか？"
                Case clsMsg.メッセージID.Msg0576 : Return "入れ替え先の授業時間を確認してください。"
                Case clsMsg.メッセージID.Msg0577 : Return "***を初期値に戻します。" & vbCrLf & _
                                                          "よろしいですか？"
                Case clsMsg.メッセージID.Msg0578 : Return "この週に登録されている時間割が複数あります。" & vbCrLf & _
                                                          "取り込む時間割を選択してください。"
                Case clsMsg.メッセージID.Msg0579 : Return "入れ替え先が休日です。休日への入れ替えはできません。"
                ' Rules out zero: the text asks for 1 or more days and says that zero needs no
                ' entry at all.
                Case clsMsg.メッセージID.Msg0580 : Return "1以上の日数を指定してください。日数が0の場合、入力は必要ありません。"
                Case clsMsg.メッセージID.Msg0581 : Return "***をクリアします。" & vbCrLf & _
                                                          "よろしいですか？"
                Case clsMsg.メッセージID.Msg0582 : Return "時間割の科目に教科が１つも設定されていません。時間割の設定画面より科目の登録を確認してください。"
                Case clsMsg.メッセージID.Msg0583 : Return "選択したデータは***年度の全校週案設定・年計のデータです。取り込むことはできません。"
                Case clsMsg.メッセージID.Msg0584 : Return "選択したデータは今年度の全校週案設定のデータではありません。" & vbCrLf & _
                                                          "学期の設定を完了し、取り込みを行ってください。"
                Case clsMsg.メッセージID.Msg0585 : Return "選択したデータは前年度の時間割データです。" & vbCrLf & _
                                                          "学期の期間を正しく入力したうえで読み込みを行ってください。"
                Case clsMsg.メッセージID.Msg0586 : Return "選択したデータは前年度の時間割データで学期制が異なります。" & vbCrLf & _
                                                          "取り込むことはできません。"
                Case clsMsg.メッセージID.Msg0587 : Return "担当する学年教科が１つも一致していません。" & vbCrLf & _
                                                          "取り込むことはできません。"
                Case clsMsg.メッセージID.Msg0588 : Return "選択したデータは前年度の全校週案設定のデータで学期制が異なります。" & vbCrLf & _
                                                          "取り込むことはできません。"
                Case clsMsg.メッセージID.Msg0589 : Return "変更は保存されません。メニューに戻りますがよろしいですか？"
                ' Two lines joined by an implicit continuation after &.
                Case clsMsg.メッセージID.Msg0590 : Return "時間割に設定されている科目の教科をその他に変更したり、その他を教科に変更することはできません。" & vbCrLf &
                                                          "時間割の設定から削除してから変更して下さい。"
                Case clsMsg.メッセージID.Msg0591 : Return "書き出した学年と現在の学年が異なります。読み込みできません。"
                Case clsMsg.メッセージID.Msg0592 : Return "学期制が異なります。教科書、標準時数はデフォルトに変更されます。" & vbCrLf &
                                                          "よろしいですか？"
                ' At most three seal boxes, written as a full-width ３.
                Case clsMsg.メッセージID.Msg0593 : Return "検印欄は最大３つです。"
                ' Mixes & vbCrLf with +. In Visual Basic + binds tighter than &, so vbCrLf + "…"
                ' is joined first, and the result is still the same three lines.
                Case clsMsg.メッセージID.Msg0594 : Return "削除されたカテゴリーは単元に設定されています。" & vbCrLf +
                                                          "単元の設定から削除されたカテゴリーを解除します。" & vbCrLf +
                                                          "よろしいですか？"
                ' At most four categories, written as a full-width ４.
                Case clsMsg.メッセージID.Msg0595 : Return "設定できるカテゴリーは最大４つまでです。"
                Case clsMsg.メッセージID.Msg0596 : Return "全校と休日設定が異なる場合は、理由を入力してください。"
                Case clsMsg.メッセージID.Msg0597 : Return "***する科目が１つも指定されていません。"
                Case clsMsg.メッセージID.Msg0598 : Return "***する月の指定が正しくありません。"
                Case clsMsg.メッセージID.Msg0599 : Return "初期値に戻す科目を選択してください。"
                Case clsMsg.メッセージID.Msg0600 : Return "***する学年を選択してください。"
                Case clsMsg.メッセージID.Msg0601 : Return "***は1から100の範囲で入力してください。"
                Case clsMsg.メッセージID.Msg0602 : Return "分割した単元があります。分割した単元の分割を解除してから削除してください。"
                Case clsMsg.メッセージID.Msg0603 : Return "学担、または専科で書き出したデータです。読み込みはできません。" & vbCrLf &
                                                          "データの読み込みを中止します。"
                Case clsMsg.メッセージID.Msg0604 : Return "2024年度以前のデータです。読み込みできません。"
                Case clsMsg.メッセージID.Msg0605 : Return "国語の子科目には必ず国語が必要です。"
                Case clsMsg.メッセージID.Msg0606 : Return "***する月の範囲に授業日数のある月が１つもありません。"
                Case clsMsg.メッセージID.Msg0607 : Return "印刷する科目数が多すぎるため印刷できません。"
                Case clsMsg.メッセージID.Msg0608 : Return "***の単元を年間指導計画から取込みます。" & vbCrLf &
                                                          "よろしいですか？"
                Case clsMsg.メッセージID.Msg0609 : Return "編集中の科目と一致する科目は年間指導計画にはありません。"
                ' The marker comes before に〇を設定, so it takes what receives the circle mark.
                Case clsMsg.メッセージID.Msg0610 : Return "***に〇を設定します。よろしいですか？"
                ' Unlike most texts, this one uses numbered {0}, {1} and {2} markers, which fit
                ' String.Format. {0} and {1} go in the first sentence and {2} sits on its own
                ' line, indented by two spaces. If the text goes through String.Format, any
                ' literal brace added to it must be doubled.
                Case clsMsg.メッセージID.Msg0611 : Return "以下の{0}は{1}の中に一致するものがありません。" & vbCrLf &
                                                          "  {2}" & vbCrLf &
                                                          "データの読込を中断します。"
                ' The second line begins with a full-width space before the marker, which indents
                ' the filled subjects.
                Case clsMsg.メッセージID.Msg0612 : Return "以下の教科は準拠または地域版の設定が異なります。" & vbCrLf &
                                                          "　***" & vbCrLf &
                                                          "データの読込を中断します。"
                Case clsMsg.メッセージID.Msg0613 : Return "***の年間指導計画データは公開されていないか、作成されていません。"
                ' Returns an empty text, which is also what Case Else returns for an unmatched
                ' code. A caller cannot tell this code from an unmatched one by the returned text
                ' alone.
                Case clsMsg.メッセージID.Msg0614 : Return ""
                Case clsMsg.メッセージID.Msg0615 : Return "道徳内容項目を出力する場合は、複数学年を指定することはできません。"
                Case clsMsg.メッセージID.Msg0616 : Return "***が間違っています。"
                ' {1} appears twice. With String.Format one argument fills both places, so this
                ' text takes two values, not three.
                Case clsMsg.メッセージID.Msg0617 : Return "{0}カテゴリーの設定内容が{1}と異なります。" & vbCrLf &
                                                          "{1}のカテゴリーの設定で上書きします。よろしいですか？"
                Case clsMsg.メッセージID.Msg0618 : Return "カテゴリーの設定内容が取り込むデータと異なります。" & vbCrLf &
                                                    "取り込むデータのカテゴリーの設定で上書きします。よろしいですか？"
                Case clsMsg.メッセージID.Msg0619 : Return "選択したデータは***年度の教科書データです。取り込むことはできません。"
                Case clsMsg.メッセージID.Msg0620 : Return "***カテゴリーの設定内容が読み込みデータと異なります。" & vbCrLf &
                                                          "読み込みデータのカテゴリーの設定で上書きします。よろしいですか？"
                ' Uses the numbered {0} marker, where most texts use ***. A caller that only
                ' replaces *** would leave {0} visible.
                Case clsMsg.メッセージID.Msg0621 : Return "{0}で持ち出したファイルではありません。"
                Case clsMsg.メッセージID.Msg0622 : Return "現在のクラスのデータではありません。"
                Case clsMsg.メッセージID.Msg0623 : Return "書き出したファイルと一致する児童が存在しません。読み込みを中断します。"
                ' The first line says the test settings of the following subjects differ, so {0}
                ' on the second line takes those subjects.
                Case clsMsg.メッセージID.Msg0624 : Return "以下の教科のテストの設定が異なります。" & vbCrLf &
                                                          "　{0}"
                Case clsMsg.メッセージID.Msg0625 : Return "持ち出した時点の書式と異なっています。"
                Case clsMsg.メッセージID.Msg0626 : Return "学期が異なります。"
                Case clsMsg.メッセージID.Msg0627 : Return "出力する単元がありません。"
                ' {0} takes the name of what has no published data. The second line asks whether
                ' to go on without importing.
                Case clsMsg.メッセージID.Msg0628 : Return "全校管理の先生が登録されていますが、{0}の全校週案・年間指導計画のデータが公開がされていません。" & vbCrLf &
                                                          "全校週案・年間指導計画の取込みを行わずに利用いたしますか？"
                ' {0} sits alone on the first line. Msg0630 is the same text without that line.
                Case clsMsg.メッセージID.Msg0629 : Return "{0}" + vbCrLf +
                                  "全校週案・年計の科目・標準時数の設定を読み込みますがよろしいでしょうか？" + vbCrLf +
                                  "（現在のデータは上書きされます）"
                Case clsMsg.メッセージID.Msg0630 : Return "全校週案・年計の科目・標準時数の設定を読み込みますがよろしいでしょうか？" + vbCrLf +
                                  "（現在のデータは上書きされます）"

                Case clsMsg.メッセージID.Msg0631 : Return "*** 補助簿のデータを読み込みます。" & vbCrLf &
                                                          "よろしいですか？"
                Case clsMsg.メッセージID.Msg0632 : Return "外国語活動補助簿は１年生～４年生で使用できます。"
                Case clsMsg.メッセージID.Msg0633 : Return "外国語単元の設定がされていません。" & vbCrLf &
                                                          "【外国語単元の設定】画面に移動しますか？"
                Case clsMsg.メッセージID.Msg0634 : Return "単元の設定を変更すると、これまで入力した得点データが失われます。" & vbCrLf &
                                                          "よろしいですか？"
                Case clsMsg.メッセージID.Msg0635 : Return "単元の設定のデータを消去します。" & vbCrLf &
                                                          "よろしいですか？"
                Case clsMsg.メッセージID.Msg0636 : Return "見本出版の単元構成をコピーしますか？" & vbCrLf &
                                                          "（コピー後に編集できます。）"
                ' The same advice as Msg0428 without the data.db markers. The first line names no
                ' file.
                Case clsMsg.メッセージID.Msg0637 : Return "アクセスするデータベースファイルへのアクセス権がありません。" + vbCrLf +
                                                    "データベースファイルあるいは保存されているフォルダにご利用のユーザーまたはグループのアクセス権を設定してください。"
                Case clsMsg.メッセージID.Msg0638 : Return "設定済のデータを上書きしようとしています。" & vbCrLf &
                                                    "よろしいですか？"
                Case clsMsg.メッセージID.Msg0639 : Return "***単元設定のデータを読み込みます。" & vbCrLf & _
                                                          "よろしいですか？"
                Case clsMsg.メッセージID.Msg0640 : Return "選択された入力方法で、全学期の得点を反映させますか？" & vbCrLf & _
                                                          "現在入力されているデータを基に換算を行います。" & vbCrLf & _
                                                          "(評価が変わる場合があります。)"
                Case clsMsg.メッセージID.Msg0641 : Return "認証コードが誤っています。"
                Case clsMsg.メッセージID.Msg0642 : Return "認証が完了しました。" & vbCrLf & _
                                                          "次に【テストの設定】を行ってください。"
                Case clsMsg.メッセージID.Msg0643 : Return "文字を変換します。よろしいですか？"
                ' Two markers: the search text first, then the replacement text that contains it.
                Case clsMsg.メッセージID.Msg0644 : Return "検索文字***が置換文字***に含まれています。"
                ' Same shape as Msg0491, with 児童番号 fixed in the text in place of the two markers.
                Case clsMsg.メッセージID.Msg0645 : Return "  児童番号が登録されていない児童がいます。" & vbCrLf & _
                                                  "【校務支援システムの登録】で児童番号を登録してください。" & vbCrLf & _
                                                  "【校務支援システムの登録】画面に移動しますか？"
                Case clsMsg.メッセージID.Msg0646 : Return "児童番号が登録されていない児童がいます。" & vbCrLf & _
                                                          "そのまま登録してもよろしいですか？"
                Case clsMsg.メッセージID.Msg0647 : Return "読み込むデータを選択してください。"
                Case clsMsg.メッセージID.Msg0648 : Return "***の単元テスト設定データは8月以降のバージョンアップでご利用になれます。"
                Case clsMsg.メッセージID.Msg0649 : Return "週案入力後に科目の削除をすると以前に入力した時数はすべてクリアされます。よろしいですか？"
                Case clsMsg.メッセージID.Msg0650 : Return "***のデータを読み込みます。" & vbCrLf & _
                                                  "専科の先生が未入力の場合、学担の先生が入力したデータはクリアされますがよろしいですか？"
                ' Two lines. The second warns that scores already entered are cleared.
                Case clsMsg.メッセージID.Msg0651 : Return "選択している学期と教科のテストの設定データを上書きします。" & vbCrLf & _
                                                          "入力済の得点データはクリアされますが、よろしいですか？"

                ' Every value without its own Case ends here. Returning String.Empty instead of
                ' throwing means an unmatched code gives a blank message rather than an exception.
                Case Else : Return String.Empty
            End Select
        End Function

        ''' <summary>
        ''' Gives the code of an enum value as text, the form in which codes are kept in the
        ''' database and in G_ values compared as strings: 先生区分.専科.ToID = "1".
        ''' </summary>
        <System.Runtime.CompilerServices.Extension>
        Public Function ToID(e As [Enum]) As String
            ' TypeOf checks the enum's runtime type, so only 文例区分 values take the four-digit path.
            ' DirectCast cannot fail here, because the type test has just passed.
            If TypeOf e Is clsCst.文例区分 Then Return BunreiID(DirectCast(e, clsCst.文例区分))
            ' Convert.ToInt32 reads the enum's underlying number, and ToString gives it with no
            ' padding. For example, a member with value 3 gives "3" and one with value 12 gives
            ' "12". An underlying value outside the Int32 range makes Convert.ToInt32 throw
            ' OverflowException.
            Return Convert.ToInt32(e).ToString()
        End Function

        ''' <summary>
        ''' The code of a 文例区分 as four digits "KKPP": KK the 文例 item (S_DBUNREI_KOMOKU.KomokuId,
        ''' the C_文例_* numbers) and PP the point within it (S_DBUNREI_POINT.Point). Callers take
        ''' Substring(0, 2) and Substring(2, 2) of it for ComJidoBunrei and ComBunreiAdd.
        ''' </summary>
        Private Function BunreiID(e As clsCst.文例区分) As String
            ' Set in every branch of the Select Case below, Case Else included, so both always
            ' hold a value when the result is built.
            Dim komoku As Integer
            Dim point As Integer
            ' Several members map to one code. For example, 総合所見, その他所見 and 特別支援 give the same
            ' KKPP, so the text cannot be turned back into a single member.
            Select Case e
                ' The only branch for the 総合所見 item. It uses point 1 alone.
                Case clsCst.文例区分.総合所見, clsCst.文例区分.その他所見, clsCst.文例区分.特別支援
                    komoku = clsCst.C_文例_総合所見 : point = 1
                ' The 総合的な学習 item spreads over three branches: activities and content at point 1,
                ' viewpoints at 2, evaluation at 3.
                Case clsCst.文例区分.総合的な学習_学習活動, clsCst.文例区分.内容
                    komoku = clsCst.C_文例_総合的な学習 : point = 1
                ' 観点別評価 shares point 2 with the two viewpoint members. Any new member placed here
                ' gets that same code.
                Case clsCst.文例区分.総合的な学習_観点, clsCst.文例区分.観点, clsCst.文例区分.観点別評価
                    komoku = clsCst.C_文例_総合的な学習 : point = 2
                ' Point 3 of 総合的な学習. 評価 on its own also lands here rather than in any other item.
                Case clsCst.文例区分.総合的な学習_評価, clsCst.文例区分.評価
                    komoku = clsCst.C_文例_総合的な学習 : point = 3
                ' The comma at the line end continues the Case list onto the next line without an
                ' underscore. The 外国語活動 item takes points 1 to 4 across four branches.
                Case clsCst.文例区分.外国語活動_慣れ親しみ, clsCst.文例区分.外国語活動, clsCst.文例区分.外国語活動_活動,
                     clsCst.文例区分.学習し始めた自分で話すように外国語活動, clsCst.文例区分.言語_活動, clsCst.文例区分.語学_言語
                    komoku = clsCst.C_文例_外国語活動 : point = 1
                ' Point 2 of 外国語活動 collects the viewpoint-type members of all six families listed
                ' here.
                Case clsCst.文例区分.外国語活動_気付き, clsCst.文例区分.外国語活動_観点, clsCst.文例区分.外国語活動_総合観点,
                     clsCst.文例区分.学習し始めた自分で話すように外国語活動関点, clsCst.文例区分.言語_観点, clsCst.文例区分.語学_着眼点
                    komoku = clsCst.C_文例_外国語活動 : point = 2
                ' Point 3 of 外国語活動 collects the evaluation and comment members.
                Case clsCst.文例区分.外国語活動_所見, clsCst.文例区分.外国語活動_評価,
                     clsCst.文例区分.学習し始めた自分で話すように外国語活動評価, clsCst.文例区分.言語_評価, clsCst.文例区分.語学_評価
                    komoku = clsCst.C_文例_外国語活動 : point = 3
                ' Point 4 of 外国語活動. Three members share it.
                Case clsCst.文例区分.学習し始めたことインタビューしてまとめ発表, clsCst.文例区分.言語_所見, clsCst.文例区分.語学_指導所見
                    komoku = clsCst.C_文例_外国語活動 : point = 4
                ' The 外国語 item gives points 1 to 4 to 聞く, 話す, 読む and 書く in that order. Point 1
                ' also takes 外国語, 外国語所見 and 学習面.
                Case clsCst.文例区分.外国語, clsCst.文例区分.外国語所見, clsCst.文例区分.外国語_所見_聞く, clsCst.文例区分.学習面
                    komoku = clsCst.C_文例_外国語 : point = 1
                Case clsCst.文例区分.外国語_所見_話す, clsCst.文例区分.到達目標観点別
                    komoku = clsCst.C_文例_外国語 : point = 2
                Case clsCst.文例区分.外国語_所見_読む, clsCst.文例区分.具体的状況_到達の程度_教師の支援_
                    komoku = clsCst.C_文例_外国語 : point = 3
                ' A single-member branch. 書く alone fills point 4 of 外国語.
                Case clsCst.文例区分.外国語_所見_書く
                    komoku = clsCst.C_文例_外国語 : point = 4
                ' 道徳 and 読書 share the same item and point.
                Case clsCst.文例区分.道徳, clsCst.文例区分.読書
                    komoku = clsCst.C_文例_道徳 : point = 1
                ' The last three items each have one member at point 1.
                Case clsCst.文例区分.学習所見
                    komoku = clsCst.C_文例_学習所見 : point = 1
                Case clsCst.文例区分.教科別所見
                    komoku = clsCst.C_文例_教科別所見 : point = 1
                Case clsCst.文例区分.交流級所見
                    komoku = clsCst.C_文例_交流級所見 : point = 1
                ' Any member not listed above ends here. It includes members added later to 文例区分
                ' that are not added to a branch.
                Case Else
                    ' Both parts are 0, so the result is "0000", and each two-character Substring
                    ' of it is "00".
                    komoku = 0 : point = 0
            End Select
            ' ToString("00") pads to at least two digits. For example, komoku 3 and point 2 give
            ' "0302". The two-and-two split only holds while both numbers stay below 100, because
            ' a three-digit part would shift the rest.
            Return komoku.ToString("00") & point.ToString("00")
        End Function

        ''' <summary>
        ''' Gives the code of an enum value as a number, for comparing with Integer codes.
        ''' </summary>
        <System.Runtime.CompilerServices.Extension>
        Public Function ToNo(e As [Enum]) As Integer
            ' The same conversion as the fallback in ToID, but kept as a number. For a 文例区分 value
            ' it gives the enum's own number, not the KKPP code, so ToNo and ToID do not match for
            ' that type.
            Return Convert.ToInt32(e)
        End Function

        ''' <summary>
        ''' 区分の名前（メニューなどの表示名）
        ''' </summary>
        <System.Runtime.CompilerServices.Extension>
        Public Function ToNm(e As [Enum]) As String
            ' Enum.ToString gives the member name. For example, 先生区分.専科 gives "専科", and
            ' underscores stay as written. A value with no named member gives its number as text.
            Return e.ToString()
        End Function

        ''' <summary>
        ''' メニューを開く前に要る学級の確認。0 なし、1 学級の登録、2 児童の登録された学級。
        ''' </summary>
        Public Function ClassCheck(e As clsCst.メニューNO) As Integer
            ' ClassCheck has no Extension attribute, so it is called as ClassCheck(menu). A To
            ' range compares the underlying numbers, so a member added to メニューNO between two range
            ' ends joins that range.
            Select Case e
                Case clsCst.メニューNO.単元テスト_単元別入力 To clsCst.メニューNO.指導要録資料の作成,
                     clsCst.メニューNO.座席表, clsCst.メニューNO.学級通信, clsCst.メニューNO.名前シール,
                     clsCst.メニューNO.個別パワーアッププリント To clsCst.メニューNO.校務支援システム,
                     clsCst.メニューNO.道徳補助簿入力, clsCst.メニューNO.児童週案,
                     clsCst.メニューNO.道徳のあゆみ To clsCst.メニューNO.外国語補助簿入力,
                     clsCst.メニューNO.出席簿出欠日別入力
                    ' This branch is tested first. A menu listed here that also falls inside a
                    ' later range still gets 2.
                    Return 2
                ' 1 covers the test and sub-question setup range plus 週案作成.
                Case clsCst.メニューNO.テストの設定 To clsCst.メニューNO.小設問の設定, clsCst.メニューNO.週案作成
                    Return 1
                ' Every other menu gets 0, including values added to メニューNO later and not placed
                ' in a range above.
                Case Else
                    Return 0
            End Select
        End Function
    End Module
End Namespace
