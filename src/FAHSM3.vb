Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Windows.Forms
Imports System.IO
Imports System.IO.Compression

Module FAHSM3
    Public gfrmF012 As VALRIRO012
    Public gsF012BTN As String = ""
    ' <summary>ディレクトリ内のすべてのファイルを含むzipアーカイブを作成します</summary>
    Public Sub CreateZipArchiveFromDirectory(ByVal srcDirectoryPath As String, ByVal destStream As System.IO.Stream)
        ' GetFiles returns only the files directly in this folder, so subfolders are left out and
        ' every entry is named by its bare file name, giving a flat archive.
        Dim di As New System.IO.DirectoryInfo(srcDirectoryPath)
        ' The third argument (True) leaves destStream open when the archive is disposed, which the
        ' Flush after the Using block needs; the caller still owns and closes the stream.
        Using za As New System.IO.Compression.ZipArchive(destStream,
                System.IO.Compression.ZipArchiveMode.Create, True)
            '引数で指定されたディレクトリ内のすべてのファイルを含むzipアーカイブを作成する 
            For Each fi As System.IO.FileInfo In di.GetFiles()
                'zipアーカイブにエントリを追加する 
                Dim entry As ZipArchiveEntry = za.CreateEntry(fi.Name)

                '圧縮されたファイルを書き込むストリームを開く 
                Using writer As New System.IO.BinaryWriter(entry.Open())
                    '圧縮するファイルをすべて読み込む 
                    Using reader As New System.IO.BinaryReader(fi.OpenRead())
                        Dim len As Long = reader.BaseStream.Length
                        ' Each source file is read whole into one byte array before it is written
                        ' to its entry.
                        Dim bytes() As Byte = reader.ReadBytes(CInt(len))

                        'エントリに書き込む 
                        writer.Write(bytes)
                    End Using
                End Using
            Next
        End Using

        '閉じる前にフラッシュする 
        destStream.Flush()
    End Sub

    ' <summary>srcStreamは、圧縮されたファイルが保存されているストリームです</summary>
    Public Sub ExtractZipArchiveForDirectory(ByVal srcStream As System.IO.Stream,
                                             ByVal destDirectoryPath As String)

        ' A null or empty destination resolves to the current directory; the absolute form becomes
        ' the prefix that every extracted path is checked against.
        Dim baseFullPath As String = System.IO.Path.GetFullPath(
            If(String.IsNullOrEmpty(destDirectoryPath), ".", destDirectoryPath))
        ' The trailing separator stops a sibling folder from passing the prefix test, e.g. base
        ' "C:\out" would otherwise accept "C:\out2\a.txt".
        If Not baseFullPath.EndsWith(System.IO.Path.DirectorySeparatorChar.ToString()) Then
            baseFullPath &= System.IO.Path.DirectorySeparatorChar
        End If

        Using za As New System.IO.Compression.ZipArchive(srcStream)
            'アーカイブ内の各エントリを順に処理する 
            For Each entry As ZipArchiveEntry In za.Entries
                'エントリの新しいファイル名を取得する 
                '単に entry.Name のファイル名を使うと、アーカイブに同じファイル名が
                '複数含まれている場合に重複した名前になってしまう 
                Dim newFileName As String =
                    System.IO.Path.GetFullPath(System.IO.Path.Combine(destDirectoryPath, entry.FullName))

                ' An entry such as "..\x.txt" resolves outside the base, and the whole extraction
                ' stops with an IOException. Files already extracted are left in place. The check
                ' runs before the directory-entry skip, so folder entries are validated too.
                If Not newFileName.StartsWith(baseFullPath, StringComparison.OrdinalIgnoreCase) Then
                    Throw New System.IO.IOException("Entry is outside the destination directory: " & entry.FullName)
                End If

                ' Folder entries (FullName ending in "/") have an empty Name and produce no file;
                ' their folders are created only when a file inside them is extracted.
                If entry.Name = "" Then Continue For
                ' Parent folders are created first because ExtractToFile, called without
                ' overwrite, fails if the folder is missing or the file already exists.
                System.IO.Directory.CreateDirectory(System.IO.Path.GetDirectoryName(newFileName))
                'エントリを展開する 
                entry.ExtractToFile(newFileName)
            Next
        End Using
    End Sub

    ''' <summary>
    ''' The Key and IV come from the password and salt. The instance methods pass them to the shared
    ''' methods, and those build a new TripleDES object on every call.
    ''' </summary>
    Public Class CryptoClass
        ''' <summary>
        ''' The instance algorithm supplies only KeySize and BlockSize to SetPassword.
        ''' </summary>
        Public ReadOnly algorithm As System.Security.Cryptography.SymmetricAlgorithm
        Public Property Key() As Byte()
        Public Property IV() As Byte()

        Public Sub New(ByVal password As String, salt As String)
            ' TripleDES defaults to a 192-bit key and a 64-bit block, so SetPassword derives 24
            ' key bytes and 8 IV bytes.
            Me.algorithm = New System.Security.Cryptography.TripleDESCryptoServiceProvider()

            Me.SetPassword(password, salt)


        End Sub
        ''' <summary>
        ''' Calling this again replaces Key and IV, so data encrypted earlier needs the old password
        ''' and salt to decrypt.
        ''' </summary>
        Public Sub SetPassword(ByVal password As String, salt As String)
            'salt値から Rfc2898DeriveBytesオブジェクトを作成
            Dim bytesSalt As Byte() = System.Text.Encoding.UTF8.GetBytes(salt)

            ' Rfc2898DeriveBytes rejects salts shorter than 8 bytes, so the UTF-8 salt must reach
            ' that length.
            Dim deriveBytes As New System.Security.Cryptography.Rfc2898DeriveBytes(password, bytesSalt)

            ' Decryption reproduces the same Key and IV only with the same password, salt and
            ' iteration count.
            deriveBytes.IterationCount = 1048

            '共有キーと初期化ベクタを生成する
            Me.Key = deriveBytes.GetBytes(algorithm.KeySize \ 8)
            ' The IV is the next 8 bytes of the same derived sequence after the 24 key bytes, so
            ' swapping these two calls would change both values.
            Me.IV = deriveBytes.GetBytes(algorithm.BlockSize \ 8)
        End Sub
        'ストリームを暗号化して書き込む
        Public Sub EncryptStreamWrite(ByVal srcStream As System.IO.Stream, ByVal destStream As System.IO.Stream)
            EncryptStreamWrite(srcStream, destStream, Me.Key, Me.IV)
        End Sub

        Public Function DecryptStreamRead(ByVal srcStream As System.IO.Stream, ByVal destStream As System.IO.Stream) As Boolean

            Return DecryptStreamRead(srcStream, destStream, Me.Key, Me.IV)
        End Function
        Public Shared Sub EncryptStreamWrite(ByVal srcStream As System.IO.Stream, ByVal destStream As System.IO.Stream,
         ByVal key() As Byte, ByVal iv() As Byte)


            ' The key and IV lengths must be valid for TripleDES, or setting them throws.
            Dim algorithm As System.Security.Cryptography.SymmetricAlgorithm _
                        = New System.Security.Cryptography.TripleDESCryptoServiceProvider()
            '共有キーと初期化ベクタを設定する

            algorithm.Key = key
            algorithm.IV = iv

            '暗号化オブジェクトの作成
            Dim encryptor As System.Security.Cryptography.ICryptoTransform
            encryptor = algorithm.CreateEncryptor()

            'CryptoStreamオブジェクトの作成
            '書き込むときは暗号化する
            Using cryptStream As New System.Security.Cryptography.CryptoStream(destStream, encryptor,
                    System.Security.Cryptography.CryptoStreamMode.Write)
                '暗号化する
                'ストリームをバイト型配列に読み込む
                Dim bytes() As Byte = New Byte(srcStream.Length - 1) {}
                ' Reading always starts at offset 0 whatever the current position, so srcStream
                ' must be seekable.
                srcStream.Seek(0, IO.SeekOrigin.Begin)
                srcStream.Read(bytes, 0, bytes.Length)

                '読み込んで、暗号化する
                cryptStream.Write(bytes, 0, bytes.Length)

                'データを最後までを流しきる
                cryptStream.FlushFinalBlock()
            End Using
        End Sub

        Public Shared Function DecryptStreamRead(ByVal srcStream As System.IO.Stream, ByVal destStream As System.IO.Stream,
                  ByVal key() As Byte, ByVal iv() As Byte) As Boolean


            Dim algorithm As System.Security.Cryptography.SymmetricAlgorithm _
                = New System.Security.Cryptography.TripleDESCryptoServiceProvider()


            algorithm.Key = key
            algorithm.IV = iv

            '復号化オブジェクトの作成
            Dim decryptor As System.Security.Cryptography.ICryptoTransform
            decryptor = algorithm.CreateDecryptor()
            '復号化ストリームの作成
            '読み込むときは復号化する
            Try
                Using cryptStream As New System.Security.Cryptography.CryptoStream(srcStream, decryptor,
                        System.Security.Cryptography.CryptoStreamMode.Read)
                    '復号化する
                    '読み込む
                    Dim fromEncrypted() As Byte = New Byte(CInt(srcStream.Length)) {}
                    Dim readLength As Integer = cryptStream.Read(fromEncrypted, 0, fromEncrypted.Length)

                    '書き込む
                    destStream.Write(fromEncrypted, 0, readLength)
                    destStream.Flush()
                End Using
            Catch ex As System.Security.Cryptography.CryptographicException
                ' A wrong key or damaged data raises CryptographicException, reported here as
                ' False; other exceptions still propagate.
                Return False
            End Try
            Return True
        End Function
    End Class
End Module
