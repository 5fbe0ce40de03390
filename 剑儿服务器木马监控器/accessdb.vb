Imports System.IO
Imports System.IO.Path
Imports System.Text
Imports System.Security.Cryptography
Imports Microsoft.Win32
Imports System.Data.OleDb

''' <summary>
''' Wraps access to the config.mdb Access database in the application's startup folder, and offers
''' two helpers that turn stored text back into plain strings. Each database call opens its own Jet
''' OLEDB connection from DB_CnStr, runs one SQL string and closes it, so calls share no connection
''' state. Reads return a DataTable and rethrow errors, while commands report success as a Boolean.
''' DecryptDES uses the shared Key bytes as its IV.
''' </summary>
Public Class accessdb
    Private DBfileName As String = ""
    ''' <summary>
    '''  转换成密码
    ''' </summary>
    Public Function Decode2(ByVal Text As String) As String
        Dim x As Integer
        Dim Y As Integer
        Dim Result As String = ""
        ' Walks the text from the last character to the first and lowers each character code by
        ' one, so the output comes out reversed; for example, "cb" gives "ab".
        Y = Len(Text)
        While (Y >= 1)
            x = Asc(Mid(Text, Y, 1))
            x = x - 1
            Result = Result + Chr(x)
            Y = Y - 1
        End While
        Decode2 = Result
    End Function
    ''' <summary>
    ''' Serves as the DES initialization vector for DecryptDES; it holds eight bytes, the DES block
    ''' size.
    ''' </summary>
    Private Shared Key() As Byte = {&H7C, &H2F, &H16, &H1B, &H99, &H82, &HF1, &HF2}

    ''' <summary>
    ''' 解密字符串
    ''' </summary>
    ''' <param name="decryptString">待解密的密文</param>
    ''' <param name="decryptKey">解密密钥</param>
    ''' <returns>解密后的字符串</returns>
    Public Shared Function DecryptDES(ByVal decryptString As String, ByVal decryptKey As String) As String
        Try

            Dim rgbIV() As Byte = Key
            Dim inputBuffer() As Byte = Convert.FromBase64String(decryptString)
            ' DES needs an 8-byte key, so a key whose UTF-8 form has any other length throws and
            ' lands in the Catch.
            Dim rgbKey() As Byte = ASCIIEncoding.UTF8.GetBytes(decryptKey)


            Dim dCSP As New DESCryptoServiceProvider()
            Dim mStream As New MemoryStream()
            Dim cStream As New CryptoStream(mStream, dCSP.CreateDecryptor(rgbKey, rgbIV), CryptoStreamMode.Write)

            cStream.Write(inputBuffer, 0, inputBuffer.Length)
            cStream.FlushFinalBlock()

            Return ASCIIEncoding.UTF8.GetString(mStream.ToArray())

        Catch
            ' Any failure, such as invalid Base64, a wrong key length or bad padding, returns the
            ' input unchanged instead of raising an error.
            Return decryptString
        End Try
    End Function

    Shared Function DB_CnStr() As String
        Return "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" + Application.StartupPath + "\config.mdb"
    End Function
    Public Shared Function 读取数据库(ByVal sqlstr As String) As DataTable
        Dim conn As New Data.OleDb.OleDbConnection
        Try
            conn.ConnectionString = DB_CnStr()
            conn.Open()
            Dim cmd As New Data.OleDb.OleDbCommand(sqlstr, conn)
            Dim dap As New Data.OleDb.OleDbDataAdapter(cmd)
            Dim dt = New DataTable
            dap.Fill(dt)
            conn.Close()
            Return dt
        Catch ex As Exception
            ' The caller gets the error, not an empty result; the connection is closed first.
            conn.Close()
            Throw
        End Try
    End Function

    Public Shared Function 执行数据库(ByVal sqlstr As String) As Boolean
        Dim conn As New Data.OleDb.OleDbConnection
        Try
            conn.ConnectionString = DB_CnStr()
            conn.Open()
            Dim cmd As New Data.OleDb.OleDbCommand(sqlstr, conn)
            cmd.ExecuteNonQuery()
            conn.Close()
            Return True
        Catch ex As Exception
            conn.Close()
            ' Jumping past the Return leaves the function's default value, so a failure yields
            ' False and the exception is swallowed.
            GoTo CloseDB
        End Try
CloseDB:
    End Function
End Class
