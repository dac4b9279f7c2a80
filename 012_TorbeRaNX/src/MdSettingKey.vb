Namespace TorbeRa.NX
''' <summary>
''' 起動時に使う設定値の名前とログインの区分
''' </summary>
Module MdSettingKey
    'AHGPN_CXEUYTQ_MNYTR / XZPUTEABV.NP に保存する値の名前
    Public Const SETTINGKEY_YMD As String = "QELVUDNO"      '使用開始日
    Public Const SETTINGKEY_FLAG As String = "WOKRJAYS"
End Module

''' <summary>
''' login/loginFlag の値（0 = ログインしない）
''' </summary>
Public Enum LoginEnum As Short
    IsNotLOGIN = 0
    IsLOGIN = 1
End Enum
End Namespace
