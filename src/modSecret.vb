Option Explicit On
Option Strict On
Imports System.Text
Imports System.Security.Cryptography

''' <summary>
''' Encrypts and decrypts strings with Rijndael. The key and IV both come from the password through
''' Rfc2898DeriveBytes with a fixed salt. So the same password and text always give the same Base64
''' output, and only that password decrypts it.
''' </summary>
Module modSecret

    ''' <summary>
    ''' 文字列を暗号化する
    ''' </summary>
    ''' <param name="sourceString">暗号化する文字列</param>
    ''' <param name="password">パスワード</param>
    ''' <returns>暗号化された文字列</returns>
    Function EncryptString(ByVal sourceString As String, ByVal password As String) As String
        'RijndaelManagedオブジェクトを作成
        Dim rijndael As New RijndaelManaged()
        'パスワードから共有鍵と初期化ベクタを作成
        Dim key As Byte() = Nothing
        Dim iv As Byte() = Nothing
        ' RijndaelManaged defaults to a 256-bit key and a 128-bit block, so 32 key bytes and 16 IV
        ' bytes are derived.
        GenerateKeyFromPassword(password, rijndael.KeySize, key, rijndael.BlockSize, iv)
        rijndael.Key = key
        rijndael.IV = iv
        '文字列をバイト型配列に変換する
        Dim strBytes As Byte() = Encoding.UTF8.GetBytes(sourceString)
        'データを暗号化する
        Dim encStrBytes As Byte()
        Dim encryptor As ICryptoTransform = rijndael.CreateEncryptor()
        ' TransformFinalBlock pads the data to whole 16-byte blocks. For example, 5 UTF-8 bytes
        ' encrypt to 16.
        encStrBytes = encryptor.TransformFinalBlock(strBytes, 0, strBytes.Length)
        encryptor.Dispose()
        'Base64で文字列に変更して結果を返す
        Return Convert.ToBase64String(encStrBytes)
    End Function

    ''' <summary>
    ''' 暗号化された文字列を復号化する
    ''' </summary>
    ''' <param name="sourceString">暗号化された文字列</param>
    ''' <param name="password">パスワード</param>
    ''' <returns>復号化された文字列</returns>
    Function DecryptString(ByVal sourceString As String, ByVal password As String) As String
        'RijndaelManagedオブジェクトを作成
        Dim rijndael As New RijndaelManaged()
        'パスワードから共有鍵と初期化ベクタを作成
        Dim key As Byte() = Nothing
        Dim iv As Byte() = Nothing
        GenerateKeyFromPassword(password, rijndael.KeySize, key, rijndael.BlockSize, iv)
        rijndael.Key = key
        rijndael.IV = iv
        'Base64で文字列をバイト型配列に戻し、データを復号化する
        Dim strBytes As Byte() = Convert.FromBase64String(sourceString)
        ' FromBase64String throws FormatException for text that is not valid Base64. Decryption
        ' needs the same key and IV that EncryptString derived.
        Dim decStrBytes As Byte()
        Dim decryptor As ICryptoTransform = rijndael.CreateDecryptor()
        decStrBytes = decryptor.TransformFinalBlock(strBytes, 0, strBytes.Length)
        decryptor.Dispose()
        '文字列に変換して結果を返す
        Return Encoding.UTF8.GetString(decStrBytes)
    End Function

    ''' <summary>
    ''' パスワードから共有鍵と初期化ベクタを作成する
    ''' </summary>
    ''' <param name="password">基になるパスワード</param>
    ''' <param name="keySize">共有鍵のサイズ（ビット）</param>
    ''' <param name="key">作成された共有鍵</param>
    ''' <param name="blockSize">初期化ベクタのサイズ（ビット）</param>
    ''' <param name="iv">作成された初期化ベクタ</param>
    Private Sub GenerateKeyFromPassword(ByVal password As String, _
            ByVal keySize As Integer, ByRef key As Byte(), _
            ByVal blockSize As Integer, ByRef iv As Byte())

        'パスワードから共有鍵を作成する
        Dim salt As Byte() = Encoding.UTF8.GetBytes("saltは必ず8バイト以上")
        ' The key and then the IV are read one after another from this single derived stream. Both
        ' methods therefore depend on this order, this salt and the 1000 iterations; changing any
        ' of them makes existing ciphertext undecryptable.
        Dim deriveBytes As New System.Security.Cryptography.Rfc2898DeriveBytes(password, salt)
        '反復処理回数を指定する デフォルトで1000回
        deriveBytes.IterationCount = 1000

        '共有鍵を作成する 
        key = deriveBytes.GetBytes(keySize \ 8)
        '初期化ベクタを作成する 
        iv = deriveBytes.GetBytes(blockSize \ 8)
    End Sub

End Module
