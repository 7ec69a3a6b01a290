'-------------------------------------------------------------------------------
'　インポート用 基本情報（Excel の基本情報欄、VALRIRO030 の入力項目に対応）
'-------------------------------------------------------------------------------
Public Class BASE
    ''' <summary>
    ''' BaseDate and BaseBirth, unlike the later date fields, have no initial value and start as
    ''' Nothing.
    ''' </summary>
    Public BaseDate As String
    Public BaseName As String
    Public BaseBirth As String
    Public BaseSex As String
    ' The date fields start empty: fn_imp_BaseDataSet puts them into MaskedTextBox.Text, which Mono's
    ' MaskedTextBox refuses when it is Nothing (an optional date left blank in the workbook).
    Public BaseMenarche As String = ""
    Public BaseFatherBirth As String = ""
    ''' <summary>
    ''' Height fields have no initial value, so a value left blank in the workbook stays Nothing.
    ''' </summary>
    Public BaseFatherHeight As String
    Public BaseMotherBirth As String = ""
    Public BaseMotherHeight As String
    ''' <summary>
    ''' There are four sibling slots, numbered 1 to 4, each with birth, sex, height and weight. Only
    ''' the birth field of each slot starts as an empty string.
    ''' </summary>
    Public BaseBrotherBirth1 As String = ""
    Public BaseBrotherSex1 As String
    Public BaseBrotherHeight1 As String
    Public BaseBrotherWeight1 As String
    Public BaseBrotherBirth2 As String = ""
    Public BaseBrotherSex2 As String
    Public BaseBrotherHeight2 As String
    Public BaseBrotherWeight2 As String
    Public BaseBrotherBirth3 As String = ""
    Public BaseBrotherSex3 As String
    Public BaseBrotherHeight3 As String
    Public BaseBrotherWeight3 As String
    Public BaseBrotherBirth4 As String = ""
    Public BaseBrotherSex4 As String
    Public BaseBrotherHeight4 As String
    Public BaseBrotherWeight4 As String
End Class

'-------------------------------------------------------------------------------
'　インポート用 測定データ一行分
'-------------------------------------------------------------------------------
Public Class I_ImpData
    ''' <summary>
    ''' All four values are kept as text, and this class parses none of them.
    ''' </summary>
    Public SetDate As String
    Public Height As String
    Public Weight As String
    Public BodyFatPcnt As String
End Class

'-------------------------------------------------------------------------------
'　年齢ごとの除脂肪体重と前年差（ProspentFlg　2:実測　1:補間　0:なし）
'-------------------------------------------------------------------------------
Public Structure I_BodyFatWeightdiff
    ''' <summary>
    ''' Age is text, while the other three fields are numeric.
    ''' </summary>
    Public Age As String
    Public Weight_Nofat As Double
    ''' <summary>
    ''' These are the same 2/1/0 codes that drawUserChart reads as text from column 0 of the d_
    ''' file.
    ''' </summary>
    Public ProspentFlg As Integer
    Public difference As Double
End Structure
