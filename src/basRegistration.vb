Imports System.Security.Cryptography
Imports System.Text

''' <summary>
''' ライセンス登録の確認。登録コードは登録名とこのプログラムの鍵から作られる。
''' </summary>
Module basRegistration
    ''' <summary>
    ''' Set only by frmRegistration after CheckRegistration accepts the pair. frmAbout treats an
    ''' empty or unset name as unregistered.
    ''' </summary>
    Public strRegistrationName As String                '登録名
    Public strRegistrationPassword As String            '登録コード

    ''' <summary>
    ''' Key of the HMAC. Changing it makes every code issued so far fail the check.
    ''' </summary>
    Private Const REGISTRATION_KEY As String = "WebSignage/Registration/2010"

    Public Function CheckRegistration(ByVal strName As String, ByVal strPassword As String) As Boolean
        '--------------------------------------------------------------------------------
        'オブジェクト: 登録名と登録コードを確認する
        'パラメタ    ：strName     登録名
        '              strPassword 登録コード
        'リターン    ：True 正しい登録 False それ以外
        '--------------------------------------------------------------------------------
        Dim strCode As String

        ' VB's Trim turns Nothing into "", so a Nothing name or code is refused here instead of
        ' throwing.
        If Trim(strName) = "" Or Trim(strPassword) = "" Then
            Return False
        End If

        Using hmac As New HMACSHA256(Encoding.UTF8.GetBytes(REGISTRATION_KEY))
            ' HMAC-SHA256 gives 32 bytes. BitConverter writes them as 64 upper-case hex digits
            ' joined by dashes, and the code keeps the first 20 digits.
            strCode = BitConverter.ToString(hmac.ComputeHash(Encoding.UTF8.GetBytes(Trim(strName)))).Replace("-", "").Substring(0, 20)
        End Using

        ' Only the code is upper-cased, so lower-case hex is accepted. The name is hashed exactly
        ' as trimmed, so its case matters.
        Return String.Equals(strCode, UCase(Trim(strPassword)), StringComparison.Ordinal)

    End Function
End Module
