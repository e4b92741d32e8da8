' m_basCommon.vb
' DirectoryCommentの変数・定数を扱う

Module m_basCommon

    ' オブジェクト
    Friend f_objSQLite As ZenvaVex.Database.conSQLite
    Friend f_objCipher As New ZenvaVex.cngCipher.clsCipher

    ' 定数
    Friend Const fcst_strProgramID As String = "DirectoryComment"        ' プログラムID
    Friend Const fcst_strProgramName As String = "DirectoryComment"      ' プログラム名称

    ' 変数
    ' コメント用
    Friend f_strCopeCode As String      ' 対処コード
    Friend f_strCope As String          ' 対処名
    Friend f_strComment As String       ' コメント
    Friend f_objDataTable_Cope As DataTable
    ' サーバー用
    Friend f_intServerCode As Integer   ' サーバーコード
    ''' <summary>
    ''' Filled by mfnc_blnGetServer from the M_Server row whose ServerCode matches f_intServerCode.
    ''' </summary>
    Friend f_strServerName As String    ' サーバー名称
    Friend f_strIpAddress As String     ' IPアドレス
    Friend f_strUserName As String      ' ユーザー名
    ''' <summary>
    ''' Holds the decrypted password, not the form stored in the database.
    ''' </summary>
    Friend f_strPassword As String      ' パスワード
    ' ディレクトリー用
    Friend f_strDirectoryName As String ' ディレクトリー名
    Friend f_strPath As String
    Friend f_strName As String

    ''' <summary>サーバー情報取得</summary>
    Friend Function ffnc_blnGetServerInfo() As Boolean
        ' The value returned is whatever the server lookup below reports, or False if an exception
        ' escapes.
        ffnc_blnGetServerInfo = False
        Dim strMessage As String

        Try
            ' サーバーコードが設定されていない場合は先に登録してもらう
            If f_intServerCode = 0 Then
                strMessage = "サーバーの登録をして下さい"
                ' The Yes/No answer is not read, so frmServer opens whichever button is pressed.
                MsgBox(strMessage, MsgBoxStyle.Information + MsgBoxStyle.YesNo, fcst_strProgramName)
                ' ShowDialog blocks until frmServer closes, so the check below sees whatever code
                ' that dialog left in f_intServerCode.
                frmServer.ShowDialog()

                ' 再度、サーバーコードが設定されていない場合はエラー
                If f_intServerCode = 0 Then
                    strMessage = "サーバーの情報が正しく登録されていません" & vbCrLf & "プログラムを終了します。"
                    MsgBox(strMessage, MsgBoxStyle.Critical, fcst_strProgramName)
                Else
                    ' エラーでない場合は、通常処理
                    ffnc_blnGetServerInfo = True
                End If
            End If

            ' サーバーの情報取得
            ffnc_blnGetServerInfo = mfnc_blnGetServer()

        Catch ex As Exception
            ' Exceptions from the dialog or the lookup end here as a plain False with no message.
            ffnc_blnGetServerInfo = False
        End Try
    End Function
    ''' <summary>M_Server -> f_strXxxxx</summary>
    Private Function mfnc_blnGetServer() As Boolean
        mfnc_blnGetServer = False

        Try
            ' f_objSQLite must already be assigned; if it is Nothing the call throws and the Catch
            ' returns False.
            Dim objTable As DataTable = f_objSQLite.gfnc_getDataTable(ffnc_sqlGetServer())
            If objTable IsNot Nothing Then
                ' Only the first row is read; when no row matches f_intServerCode, Rows(0) throws
                ' and the function returns False through the Catch.
                f_strServerName = objTable.Rows(0).Item("ServerName").ToString          ' サーバー名称
                f_strIpAddress = objTable.Rows(0).Item("IpAddress").ToString            ' IPアドレス
                f_strUserName = objTable.Rows(0).Item("UserID").ToString                ' ユーザー名
                ' Passing True makes ffnc_strPassword decrypt, turning the stored,
                ' padding-stripped text back into the plain password.
                f_strPassword = ffnc_strPassword(objTable.Rows(0).Item("Password").ToString, True)   ' パスワード

                mfnc_blnGetServer = True
            Else
                mfnc_blnGetServer = False
            End If
        Catch ex As Exception
            mfnc_blnGetServer = False
        End Try

    End Function
    ' SQL文 -----------------------------------------------------------------------------------------
    ''' <summary>SQL文(ディレクトリー情報一覧取得)</summary>
    Friend Function ffnc_sqlGetDirectoryView() As String
        Dim strSQL As String = ""

        strSQL &= "SELECT   *" & vbCrLf
        strSQL &= "FROM     M_Directory" & vbCrLf
        ' The Integer code is concatenated directly, so a code of 3 yields "WHERE    ServerCode =
        ' 3" and no quoting is needed.
        strSQL &= "WHERE    ServerCode = " & f_intServerCode & vbCrLf
        strSQL &= "ORDER BY DirectoryName"


        Return strSQL
    End Function
    ''' <summary>SQL文(到達可能なサーバー情報一覧取得)</summary>
    Friend Function ffnc_sqlGetServerView() As String
        Dim strSQL As String = ""

        strSQL &= "SELECT   *" & vbCrLf
        strSQL &= "FROM     M_Server" & vbCrLf
        ' No WHERE clause, so every registered server is returned.
        strSQL &= "ORDER BY ServerCode"

        Return strSQL
    End Function
    ''' <summary>SQL文(サーバー情報取得)</summary>
    Friend Function ffnc_sqlGetServer() As String
        Dim strSQL As String = ""

        strSQL &= "SELECT   *" & vbCrLf
        strSQL &= "FROM     M_Server" & vbCrLf
        ' No ORDER BY, since mfnc_blnGetServer reads only the first row of this result.
        strSQL &= "WHERE    ServerCode = " & f_intServerCode & vbCrLf

        Return strSQL
    End Function

    ' パスワード処理 -------------------------------------------------------------------------------
    ''' <summary>パスワードの暗号化<br></br>
    ''' ・SQLite ではパスワードの暗号化が使用できない為、暗号化後パスワードに含まれる記号を削除し、
    ''' 使用時はデータの長さが4の倍数になる分の「=」記号を追加して、復号化する
    ''' </summary>
    ''' <param name="strValue">パスワード</param>
    ''' <param name="blnChange">True = strValue を復号化する<br></br>
    ''' ・False = strValue を暗号化する
    ''' </param>
    Friend Function ffnc_strPassword(ByVal strValue As String, ByVal blnChange As Boolean) As String
        Dim strBase As String = ""
        ' strWork gets the "=" signs that round the length up to a multiple of 4: 43 characters
        ' give 1, 42 give 2, 44 give none.
        Dim strWork As String = ""
        ' A fresh cipher object is created on each call instead of using the shared f_objCipher.
        Dim objCipher As New ZenvaVex.cngCipher.clsCipher

        ' パスワード
        If blnChange Then
            ' 復号化
            ' ２重処理になる為、暗号化の時は記号を削除して保存する
            For intLoop As Integer = 1 To (4 - strValue.Length Mod 4) Mod 4
                ' Length 41 gives 41 Mod 4 = 1, 4 - 1 = 3, 3 Mod 4 = 3, so three "=" are added;
                ' the outer Mod 4 turns 4 into 0 for exact multiples, and an empty value adds
                ' nothing.
                strWork &= "="
            Next
            ' Decryption receives the text with its padding restored, the form the encryptor
            ' produced before the "=" signs were removed.
            ffnc_strPassword = objCipher.mfnc_strDecrypt(strValue & strWork)
        Else
            ' パスワードは暗号化し、暗号化後不要記号を削除して保存する
            strBase = objCipher.mfnc_strEncrypt(strValue).Replace("=", "")
            ' Replace removes every "=" in the encrypted text, while decryption adds them back
            ' only at the end, so the round trip depends on "=" appearing only as trailing
            ' padding.
            ffnc_strPassword = strBase
        End If

    End Function

    ''' <summary>データベースにてNULLが設定されていた場合に、VBでのNULLとしての
    ''' 対処ではなく、AccessのNVL関数の様にNULL時の初期値を取得する関数
    ''' </summary>
    ''' <param name="objValue">NULLかも知れない項目</param>
    ''' <remarks>Object 型の項目を初期値 (0) の型に変換すると以下の初期値が生成されます
    ''' <code>
    ''' 型           値
    ''' Boolean      False
    ''' Byte         0
    ''' Char         Chr(0)
    ''' Date         #12:00:00 AM#
    ''' Decimal      0.0
    ''' Double       0.0
    ''' Integer      0
    ''' Long         0
    ''' Object       Nothing
    ''' SByte        0
    ''' Short        0
    ''' Single       0.0
    ''' String       Nothing
    ''' UInteger     0
    ''' ULong        0
    ''' UShort       0
    ''' </code>
    ''' </remarks>
    Friend Function ffnc_intNVL(ByVal objValue As Object) As Integer
        ' 既定の値
        ffnc_intNVL = 0

        ' Every failing conversion lands in the Catch and leaves 0: DBNull, a non-numeric string
        ' or a value beyond Integer range throws, Nothing converts to 0, and a Double rounds to
        ' even, so 2.5 gives 2 and 3.5 gives 4.
        Try
            ' NULL値ならば初期値を、そうでないならデータベースの値を返す
            ffnc_intNVL = CInt(objValue)

        Catch ex As Exception
            ' 何もしない
        End Try

    End Function


End Module
