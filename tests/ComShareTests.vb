Imports System.IO
Imports Xunit
Imports ComShare
Imports ComShare.CS
Imports ComShare.MS

''' <summary>
''' ComShare の規則: メッセージの引き当て、区分コード、和暦、SQL リテラル、Excel のセル番地、観点コード、
''' Shift-JIS のバイト数、設定ファイル。
''' </summary>
Public Class ComShareTests

    <Fact>
    Public Sub メッセージは名前でも番号でも同じ文に当たる()
        ' 呼び出し側の番号 N は (N+1) 番目の文。名前の別名も同じ文を指す
        Assert.Equal("パスワードが違います。", clsMsg.メッセージID._0174.ToMessage())
        ' Casting the plain number 174 gives the same enum value as the name _0174, so both routes
        ' return one text.
        Assert.Equal("パスワードが違います。", CType(174, clsMsg.メッセージID).ToMessage())
        Assert.Equal("入力した２つのパスワードが異なっています。", CType(3, clsMsg.メッセージID).ToMessage())
        ' Msg0012 and M011 compare equal, so these two differently numbered names are one enum
        ' value and share one message.
        Assert.Equal(clsMsg.メッセージID.Msg0012, clsMsg.メッセージID.M011)
        Assert.Equal("１年生～４年生で担当が外国語のみの専科の先生は使用できません。", clsMsg.メッセージID.MSG537.ToMessage())
        ' M650 is expected to give an empty string, not an error.
        Assert.Equal(String.Empty, clsMsg.メッセージID.M650.ToMessage())
    End Sub

    <Fact>
    Public Sub ToIDは区分のコードを文字で返す()
        ' ToID returns the code as a string. For 国語 the extension is called as a shared method,
        ' and ToNo returns the code as an Integer.
        Assert.Equal("1", clsCst.先生区分.専科.ToID)
        Assert.Equal("1", CS.InputCharTypeExtend.ToID(clsCst.教科コード.国語))
        Assert.Equal("14", clsCst.教科コード.英語.ToID)
        Assert.Equal(3, clsCst.教科コード.算数.ToNo)
        ' The test pins ClassCheck's integer results: 2 for 補助簿入力 and 0 for 先生登録.
        Assert.Equal(2, InputCharTypeExtend.ClassCheck(clsCst.メニューNO.補助簿入力))
        Assert.Equal(0, InputCharTypeExtend.ClassCheck(clsCst.メニューNO.先生登録))
    End Sub

    <Fact>
    Public Sub 元号は開始年と開始日で切り替わる()
        ' A unique temp file keeps runs apart, and the Finally deletes it even when an assertion
        ' fails.
        Dim strPath As String = Path.Combine(Path.GetTempPath(), "元号_" & Guid.NewGuid.ToString("N") & ".xml")
        File.WriteAllText(strPath,
            "<?xml version='1.0' encoding='utf-8' ?><Root>" &
            "<Gengo1><GengoName>平成</GengoName><Initial>H</Initial><StartYear>1989</StartYear><StartDate>0108</StartDate><Mode>1</Mode></Gengo1>" &
            "<Gengo2><GengoName>令和</GengoName><Initial>R</Initial><StartYear>2019</StartYear><StartDate>0501</StartDate><Mode>1</Mode></Gengo2>" &
            "</Root>")
        Try
            Dim gengo As New clsGengo(strPath)
            ' 2024 is after 令和's start year 2019, so the era year is 2024 − 2019 + 1 = 6. Wareki1
            ' holds it unpadded as "6" and Wareki2 as the two-digit "06".
            Dim d As GengoData = gengo.GetGengoData(2024)
            Assert.Equal("令和", d.GengoName)
            Assert.Equal("6", d.Wareki1)
            Assert.Equal("06", d.Wareki2)
            ' The first year of an era is written 元, not 1.
            Assert.Equal("元", gengo.GetGengoData(2019).Wareki1)
            ' The date 0430 is before 令和's StartDate 0501, so 2019 stays in 平成: 2019 − 1989 + 1 =
            ' 31.
            d = gengo.GetGengoData(2019, "0430")
            Assert.Equal("平成", d.GengoName)
            Assert.Equal("31", d.Wareki1)
        Finally
            File.Delete(strPath)
        End Try
    End Sub

    <Fact>
    Public Sub SQLの文字列リテラルは引用符を重ねて空はNULL()
        ' Single quotes are doubled inside the quoted literal. Empty input becomes the unquoted
        ' keyword NULL in both the string and integer forms, while gfncNullDefInt turns it into
        ' -1.
        Assert.Equal("'O''Neil'", clsUtil.gfncNullCnvStr("O'Neil"))
        Assert.Equal("NULL", clsUtil.gfncNullCnvStr(String.Empty))
        Assert.Equal("NULL", clsUtil.gfncNullCnvInt(String.Empty))
        Assert.Equal(-1, clsUtil.gfncNullDefInt(String.Empty))
    End Sub

    <Fact>
    Public Sub セル番地は行列からA1形式になる()
        ' Column 28 is AB (1 × 26 + 2). The four-argument form gives a range from the first cell
        ' to the second, and ExlAToC1 goes back from letters to 28.
        Assert.Equal("AB3", clsUtil.ExlR1C1ToA1(3, 28))
        Assert.Equal("A1:C2", clsUtil.ExlR1C1ToA1(1, 1, 2, 3))
        Assert.Equal(28, clsUtil.ExlAToC1("AB"))
    End Sub

    <Fact>
    Public Sub 観点コードは親と子に分けられる()
        ' 11014 splits into parent 11 and child 14, that is parent × 1000 + child.
        Assert.Equal(11014, clsCst.C_知技漢字)
        Assert.Equal(11, clsUtil.GetPKanten(clsCst.C_知技漢字))
        Assert.Equal(14, clsUtil.GetCKanten(clsCst.C_知技漢字))
        ' 子観点 0 の検索は親観点が同じものすべてに当たる
        Assert.True(clsUtil.MatchKanten(clsUtil.GetKanten(11, 0), clsCst.C_知技言葉))
        ' A different parent (12) does not match, even with child 0.
        Assert.False(clsUtil.MatchKanten(clsUtil.GetKanten(12, 0), clsCst.C_知技言葉))
    End Sub

    <Fact>
    Public Sub LenBはShiftJISのバイト数()
        ' あ counts as 2 bytes in Shift-JIS and A as 1. LeftB with 3 bytes stops before half of い,
        ' so it returns only あ.
        Assert.Equal(3, clsUtil.LenB("あA"))
        Assert.Equal("あ", clsUtil.LeftB("あい", 3))
    End Sub

    <Fact>
    Public Sub 設定ファイルがなくても動き保存した値を読み直す()
        ' The settings file sits next to the test binaries. It is deleted first so that the
        ' defaults are read.
        Dim strSetting As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, clsUtil.C_SettingFile)
        Try
            File.Delete(strSetting)
            clsUtil.SetSystemInfo()
            clsUtil.SetPathInfo()
            ' With no file the test expects year 2024 and a database path of Data\2024data.db
            ' under the base directory; the current database starts equal to it.
            Assert.Equal(2024, GL.G_Nendo)
            Assert.Equal(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Data", "2024data.db"), GL.P_DBPass)
            Assert.Equal(GL.P_DBPass, GL.P_CURRENTDB)

            ' Values written by SaveSystemInfo and SavePhysicalPath are read back by a second
            ' SetSystemInfo/SetPathInfo pair. The relative ..\Backup comes back as a full path
            ' resolved against the base directory.
            clsUtil.SaveSystemInfo("Announce", "1")
            clsUtil.SavePhysicalPath("BackupPass", "..\Backup")
            clsUtil.SetSystemInfo()
            clsUtil.SetPathInfo()
            Assert.Equal(1, GL.G_Announce)
            Assert.Equal(Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "Backup")), GL.P_BackupPass)
        Finally
            ' Deleting the file again keeps later tests from reading the saved values.
            File.Delete(strSetting)
        End Try
    End Sub

End Class
