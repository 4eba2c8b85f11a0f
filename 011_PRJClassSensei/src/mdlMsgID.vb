Imports ComShare.MS.clsMsg

''' <summary>
''' クラス・先生の登録で使うメッセージ
''' </summary>
Module mdlMsgID

    ''' <summary>***は必ず入力してください。</summary>
    Friend Const gMsgID_Required As メッセージID = メッセージID.Msg0032
    ''' <summary>***を選択してください。</summary>
    Friend Const gMsgID_F_CLASS_1 As メッセージID = メッセージID.Msg0005
    ''' <summary>***で入力してください。</summary>
    Friend Const gMsgID_LenH_AAA_Less As メッセージID = メッセージID.Msg0025
    ''' <summary>次の文字は登録できません。…</summary>
    Friend Const gMsgID_InvalidChars As メッセージID = メッセージID.Msg0009
    ''' <summary>***にシングルクォーテーション(')を使わないでください。</summary>
    Friend Const gMsgID_FirstLastChar_Invalid As メッセージID = メッセージID.Msg0011
    ''' <summary>入力された***は既に登録されています。</summary>
    Friend Const gMsgID_Exist As メッセージID = メッセージID.Msg0002
    ''' <summary>***が重複しています。</summary>
    Friend Const gMsgID_Duplicate As メッセージID = メッセージID.Msg0118
    ''' <summary>***が選択されていません。</summary>
    Friend Const gMsgID_NotSelected As メッセージID = メッセージID.Msg0030

End Module
