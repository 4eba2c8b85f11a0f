Namespace Global.ComTeacher

    ''' <summary>
    ''' 週案で使う教科書の単元（D_KYOUKASHO_TANGEN の1行）。クラス・科目連番(SubjectSeqNo)ごとに、分割番号(BunkatuNo)つきで持つ。
    ''' </summary>
    Public Class TC_KYOUKASHO_TANGEN
        ''' <summary>
        ''' This class has no column list or save method; its values are filled and used by other
        ''' code.
        ''' </summary>
        Public Property TeacherId As String = String.Empty
        Public Property Nendo As Integer = ComShare.GL.clsGlobal.G_Nendo
        Public Property KyoukashoTangenCd As String = String.Empty
        Public Property TangenNm As String = String.Empty
        Public Property Nen As Integer = -1
        Public Property ClassId As String = String.Empty
        Public Property SubjectSeqNo As Integer = -1
        Public Property SubjectCd As Integer = -1
        Public Property SubjectNm As String = String.Empty
        Public Property JunkyoCd As String = String.Empty
        Public Property Gaki As Integer = -1
        Public Property Sort As Integer = 0
        ''' <summary>
        ''' Jisuu is a Decimal, so a unit can have fractional hours.
        ''' </summary>
        Public Property Jisuu As Decimal = 0
        Public Property JisakuFlg As Integer = 0
        Public Property SakujoFlg As Integer = 0
        Public Property RenNo As Integer = 0
        Public Property Meate As String = String.Empty
        Public Property Comment As String = String.Empty
        ''' <summary>
        ''' BunkatuNo and BunkatuMoto record how a unit was split, and BunkatuNo starts at 0.
        ''' </summary>
        Public Property BunkatuNo As Integer = 0
        Public Property BunkatuMoto As String = String.Empty

        ''' <summary>
        ''' 週案に出す単元名（単元名(回/時数) の形）
        ''' </summary>
        Public Function GetTangenName(ByVal prmKaisuu As Integer) As String
            ' Example: TangenNm "Unit", prmKaisuu 3 and Jisuu 5 give "Unit(3/5)"; Jisuu 1.5 gives
            ' "Unit(3/1.5)". The "0.#" format shows at most one decimal place.
            Return TangenNm & "(" & prmKaisuu.ToString() & "/" & Jisuu.ToString("0.#") & ")"
        End Function
    End Class

End Namespace
