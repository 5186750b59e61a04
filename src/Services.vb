Imports System.Management
Imports System.Security.Cryptography
Imports System.Text
Imports System.Data.SqlClient

Public Class Services
    ''' <summary>
    ''' Every method in the class shares this one connection, because SqlConn hands out this same
    ''' instance. A Conn.Close in one method therefore closes it for all the others until SqlConn is
    ''' called again and reopens it.
    ''' </summary>
    Protected Shared Conn As New SqlConnection("Data Source=db.example, 1533;Initial Catalog=WH;User ID=Viewer;Password=<DB_PASSWORD>") ' Database definitions

    Public Shared Locked As Boolean = False
    Public Shared CouldntConnect As Boolean = False
    ''' <summary>
    ''' SetServerSerialNumber reads this flag to decide whether the product key is written onto the
    ''' row found by this machine's serial, or the serial onto the row found by the product key.
    ''' </summary>
    Public Shared NoTrial As Boolean = False
    Public Shared ShowReg As Boolean = False

    ''' <summary>
    ''' Returns the shared Conn, opening it first when it is Closed; an Open failure is rethrown to
    ''' the caller. Any other state is returned as is. Callers pass the result straight into new
    ''' SqlCommand objects, so queries made after an earlier Conn.Close only work because this call
    ''' reopens the connection.
    ''' </summary>
    Public Shared Function SqlConn() As SqlConnection ' Database connection
        Dim ReturnedConnection As SqlConnection
        If Conn.State = ConnectionState.Open Then
            ' ClearPool marks pooled connections for this connection string to be discarded, but
            ' the already open Conn instance is still the one returned.
            SqlConnection.ClearPool(Conn)
            ReturnedConnection = Conn
        ElseIf Conn.State = ConnectionState.Closed Then
            Try
                ' The connection string is set again before each reopen, so every reconnect uses
                ' the same settings as the declaration.
                Conn.ConnectionString = "Data Source=db.example, 1533;Initial Catalog=WH;User ID=Viewer;Password=<DB_PASSWORD>"
                Conn.Open()
            Catch ex As Exception
                Throw ex
            End Try
            ReturnedConnection = Conn
        Else
            ReturnedConnection = Conn
        End If
        Return ReturnedConnection
    End Function

    ''' <summary>
    ''' Queries WMI for logical disks and looks only at DriveType 3, local fixed disks. It returns
    ''' the volume serial of C: at once when found; otherwise it returns the serial of the first
    ''' fixed disk seen. The result is cut to at most 10 characters, and any WMI error gives "".
    ''' Joined with GetBIOSSerialNumber, it forms the machine identifier stored as Serial in
    ''' Registrations.
    ''' </summary>
    Public Shared Function GetHDSerialNumber() As String ' Computer Identification
        Dim ReturnedString As String
        Try
            Dim objdir As New ManagementClass("WIN32_LogicalDisk")
            Dim objcol As ManagementObjectCollection = objdir.GetInstances
            Dim strTempSerial As String = ""
            For Each obj As ManagementObject In objcol
                If obj("DriveType") = 3 Then
                    ' Remembers the first fixed disk's serial as the fallback when no volume has
                    ' the caption C:.
                    If strTempSerial = "" Then strTempSerial = obj("VolumeSerialNumber")

                    If obj("Caption") = "C:" Then
                        ' For example, an 8-character serial is returned whole, while a
                        ' 12-character one is cut to its first 10 characters.
                        If (obj("VolumeSerialNumber").ToString.Length > 10) Then
                            ReturnedString = obj("VolumeSerialNumber").Substring(0, 10)
                            Return ReturnedString
                        Else
                            ReturnedString = obj("VolumeSerialNumber")
                            Return ReturnedString
                        End If
                    End If
                End If
            Next
            ' Reached only when no fixed disk is captioned C:. If there is no fixed disk at all,
            ' the result is "".
            If strTempSerial.Length > 10 Then
                ReturnedString = strTempSerial.Substring(0, 10)
            Else
                ReturnedString = strTempSerial
            End If
            Return ReturnedString
        Catch
            ReturnedString = ""
            Return ReturnedString
        End Try
    End Function

    ''' <summary>
    ''' Returns the SerialNumber of the first Win32_BIOS instance, cut to 10 characters. It gives ""
    ''' when there is no instance or on any error, for example when a null SerialNumber makes
    ''' ToString throw.
    ''' </summary>
    Public Shared Function GetBIOSSerialNumber() As String

        ' Computer Identification
        Dim ReturnedString As String
        Try
            Dim objdir As New ManagementClass("WIN32_Bios")
            Dim objcol As ManagementObjectCollection = objdir.GetInstances
            For Each obj As ManagementObject In objcol
                If obj("SerialNumber").ToString.Length > 10 Then
                    ReturnedString = obj("SerialNumber").ToString.Substring(0, 10)
                    Return ReturnedString
                Else
                    ReturnedString = obj("SerialNumber").ToString
                    Return ReturnedString
                End If
            Next
            ReturnedString = ""
            Return ReturnedString
        Catch
            ReturnedString = ""
            Return ReturnedString
        End Try
    End Function

    ''' <summary>
    ''' Reads the cached "PK" value from the application's HKCU key. If the key is missing,
    ''' OpenSubKey gives Nothing, GetValue throws, and the catch returns "". If only the value is
    ''' missing, Nothing is returned, which VB's string = treats as equal to "".
    ''' </summary>
    Public Shared Function GetLocalProductKey() As String

        ' Check for local Product Key
        Try
            Dim LocalProductKey As String
            Dim Blah = My.Computer.Registry.CurrentUser.OpenSubKey("SOFTWARE\ALRERIO\WH\")
            LocalProductKey = Blah.GetValue("PK")
            Return LocalProductKey
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Writes "PK" with write access. When the key does not exist it is created and then reopened,
    ''' because the CreateSubKey result is not kept. Errors are swallowed, so the caller cannot tell
    ''' whether the write happened.
    ''' </summary>
    Public Shared Sub SetLocalProductKey(ProductKey As String)

        ' Set Local Product Key
        Try
            Dim localkey = My.Computer.Registry.CurrentUser.OpenSubKey("SOFTWARE\ALRERIO\WH\", True)
            If localkey Is Nothing Then
                My.Computer.Registry.CurrentUser.CreateSubKey("SOFTWARE\ALRERIO\WH\")
                localkey = My.Computer.Registry.CurrentUser.OpenSubKey("SOFTWARE\ALRERIO\WH\", True)
            End If
            localkey.SetValue("PK", ProductKey)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Looks up the Serial bound to a product key. FieldCount counts columns, so it is 1 here
    ''' whether or not a row matched. With no match, Read finds nothing, GetString throws, and the
    ''' inner catch returns "". A NULL Serial ends the same way. The outer catch also covers a
    ''' failure in SqlConn.
    ''' </summary>
    Public Shared Function GetServerSerialNumber(ProductKey As String) As String
        Try
            ' Check for server Serial number
            Dim SqlUser As New SqlCommand("SELECT Serial from Registrations WHERE ProductKey=@PK", SqlConn)
            Dim Reader As SqlDataReader = Nothing
            Try
                Dim TheReturnedSequel As String

                SqlUser.Parameters.Clear()
                SqlUser.Parameters.Add("@PK", SqlDbType.NVarChar).Value = ProductKey
                Reader = SqlUser.ExecuteReader()
                If Reader.FieldCount > 0 Then
                    Reader.Read()
                    TheReturnedSequel = Reader.GetString(0)
                    Return TheReturnedSequel
                Else
                    TheReturnedSequel = ""
                    Return TheReturnedSequel
                End If
            Catch ex As Exception
                Return ""
            Finally
                If Reader IsNot Nothing Then
                    If Not Reader.IsClosed Then
                        Reader.Close()
                    End If
                End If
            End Try
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Looks up the product key for a machine serial and returns three kinds of result that
    ''' Validate relies on. A non-empty key means the machine is registered. "" means a row exists
    ''' with an empty key, as RegisterTrial inserts. "na" means no row matched (GetString throws on
    ''' an empty reader), a query error, or a connection failure.
    ''' </summary>
    Public Shared Function GetServerProductKey(SerialNumber As String) As String
        Try
            ' Check for server Product key
            Dim SqlUser As New SqlCommand("SELECT ProductKey from Registrations WHERE Serial=@SN", SqlConn)
            Dim Reader As SqlDataReader = Nothing
            Try
                Dim TheReturnedSequel As String
                SqlUser.Parameters.Clear()
                SqlUser.Parameters.Add("@SN", SqlDbType.NVarChar).Value = SerialNumber
                Reader = SqlUser.ExecuteReader()
                If Reader.FieldCount > 0 Then
                    Reader.Read()
                    TheReturnedSequel = Reader.GetString(0)
                    If TheReturnedSequel = "" Then
                        Return ""
                    Else
                        Return Reader.GetString(0)
                    End If
                Else
                    Return "na"
                End If
            Catch ex As Exception
                Return "na"
            Finally
                If Reader IsNot Nothing Then
                    If Not Reader.IsClosed Then
                        Reader.Close()
                    End If
                End If
            End Try
        Catch ex As Exception
            Return "na"
        End Try
    End Function

    ''' <summary>
    ''' When NoTrial is True, the row found by this serial receives the product key, and then the
    ''' row holding that key with an empty Serial is deleted, leaving the key on the serial's row.
    ''' Otherwise, the row found by the product key receives this serial. Either way AcceptedEULA is
    ''' stamped with server time, and every error is swallowed.
    ''' </summary>
    Public Shared Sub SetServerSerialNumber(SerialNumber As String, ProductKey As String)
        If NoTrial Then
            Dim SqlUser As New SqlCommand("UPDATE Registrations SET ProductKey=@PK, AcceptedEULA=GETDATE() WHERE Serial=@SN", SqlConn)
            Try
                SqlUser.Parameters.Clear()
                SqlUser.Parameters.Add("@SN", SqlDbType.NVarChar).Value = SerialNumber ' Looks up the table with your current serial number
                SqlUser.Parameters.Add("@PK", SqlDbType.NVarChar).Value = ProductKey
                SqlUser.ExecuteNonQuery()

                ' Close connection
                Conn.Close()

            Catch ex As Exception
            End Try
            ' This second SqlConn call reopens the shared connection that was closed after the
            ' UPDATE above.
            SqlUser = New SqlCommand("DELETE FROM Registrations WHERE Serial='' AND ProductKey=@PK", SqlConn)
            Try
                SqlUser.Parameters.Clear()
                SqlUser.Parameters.Add("@PK", SqlDbType.NVarChar).Value = ProductKey
                SqlUser.ExecuteNonQuery()

                ' Close connection
                Conn.Close()

            Catch ex As Exception
            End Try
        Else
            Dim SqlUser As New SqlCommand("UPDATE Registrations SET Serial=@SN, AcceptedEULA=GETDATE() WHERE ProductKey=@PK", SqlConn)
            Try
                SqlUser.Parameters.Clear()
                SqlUser.Parameters.Add("@SN", SqlDbType.NVarChar).Value = SerialNumber
                SqlUser.Parameters.Add("@PK", SqlDbType.NVarChar).Value = ProductKey
                SqlUser.ExecuteNonQuery()
                ' Closing here means the next SqlConn call has to reopen the connection.
                Conn.Close()
            Catch ex As Exception
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Builds the machine identifier and asks the server for its key. "na" returns False and leaves
    ''' DaysLeft untouched. "" marks a trial: DaysLeft gets the remaining days, or "-1" when the
    ''' trial has ended or can't be read, but the result is False in both cases. So a caller tells
    ''' an active trial from a registered copy by DaysLeft. For example, False with "5" means five
    ''' trial days remain. A non-empty key caches locally and returns True.
    ''' </summary>
    Public Shared Function Validate(Optional ByRef DaysLeft As String = "") As Boolean
        Try
            ' Check product key on server
            Dim ProductKey As String = GetServerProductKey(GetHDSerialNumber() & GetBIOSSerialNumber)
            If ProductKey = "na" Then
                Return False
            ElseIf ProductKey = "" Then
                Dim TempDaysLeft As String = ""
                If Not ValidateTrialPeriod(TempDaysLeft) Then
                    DaysLeft = "-1"
                    Return False
                Else
                    DaysLeft = TempDaysLeft
                    Return False
                End If
            End If

            Dim localproductkey As String = GetLocalProductKey()

            ' The registry is written only when the cached key is absent or differs from the
            ' server's key.
            If Not localproductkey = ProductKey Then SetLocalProductKey(ProductKey)

            Return True
        Catch ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Date holds the trial expiry (RegisterTrial stores now plus 14 days), and DATEDIFF counts
    ''' whole days from now to it. For example, an expiry three days ahead gives "3" and True, and
    ''' one two days past gives "-2" and False. With no row, the subquery yields NULL; converting
    ''' DBNull to String throws, so the result is False.
    ''' </summary>
    Public Shared Function ValidateTrialPeriod(Optional ByRef DaysLeft As String = "") As Boolean
        Try
            Dim SqlUser As New SqlCommand("SELECT DATEDIFF(d, GETDATE(), (SELECT Date from Registrations where Serial = @SN))", SqlConn)
            Dim Reader As SqlDataReader = Nothing
            Try
                SqlUser.Parameters.Clear()
                SqlUser.Parameters.Add("@SN", SqlDbType.NVarChar).Value = GetHDSerialNumber() & GetBIOSSerialNumber
                Reader = SqlUser.ExecuteReader()
                If Reader.FieldCount > 0 Then
                    Reader.Read()
                    Dim TheDaysLeft As String = Reader.GetValue(0)

                    ' The sign is tested on the text form of the day count, so "0" on the last day
                    ' still counts as valid.
                    If TheDaysLeft.Contains("-") Then
                        Return False
                    Else
                        DaysLeft = TheDaysLeft
                        Return True
                    End If
                Else
                    Return False
                End If
            Catch ex As Exception
                Return False
            Finally
                If Reader IsNot Nothing Then
                    If Not Reader.IsClosed Then
                        Reader.Close()
                    End If
                End If
            End Try
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Returns True only when the key exists and its Serial is empty, meaning no machine holds it
    ''' yet. An unknown key leaves the reader empty, so GetValue throws and the result is False. A
    ''' NULL Serial fails the String conversion and also gives False.
    ''' </summary>
    Public Shared Function ValidateProductKeyForRegistration(ProductKey As String) As Boolean
        Try
            ' Check for valid product key
            Dim SqlUser As New SqlCommand("SELECT Serial from Registrations WHERE ProductKey = @ProductKey", SqlConn)
            Dim Reader As SqlDataReader = Nothing
            Try
                SqlUser.Parameters.Clear()
                SqlUser.Parameters.Add("@ProductKey", SqlDbType.NVarChar).Value = ProductKey
                Reader = SqlUser.ExecuteReader()
                If Reader.FieldCount > 0 Then
                    Reader.Read()
                    Dim TheSerial As String = Reader.GetValue(0)
                    If TheSerial = "" Then
                        Return True
                    Else
                        Return False
                    End If
                Else
                    Return False
                End If
            Catch ex As Exception
                Return False
            Finally
                If Reader IsNot Nothing Then
                    If Not Reader.IsClosed Then
                        Reader.Close()
                    End If
                End If
            End Try
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Hashes the UTF-16 little-endian bytes of the text with MD5 and Base64-encodes the 16-byte
    ''' digest, so the result is always 24 characters ending in "==". A null argument is not caught
    ''' here.
    ''' </summary>
    Public Shared Function GenerateHash(ByVal SourceText As String) As String
        ' Create an encoding object to ensure the encoding standard for the source text
        Dim Ue As New UnicodeEncoding()

        Dim Result As String

        ' Retrieve a byte array based on the source text
        Dim ByteSourceText() As Byte = Ue.GetBytes(SourceText)

        ' Instantiate an MD5 Provider object
        Dim Md5 As New MD5CryptoServiceProvider()

        ' Compute the hash value from the source
        Dim ByteHash() As Byte = Md5.ComputeHash(ByteSourceText)

        ' And convert it to String format for return
        Result = Convert.ToBase64String(ByteHash)
        Return Result
    End Function

    ''' <summary>
    ''' Derives a 32-byte Rijndael key from the MD5 of the ASCII password and encrypts in ECB mode
    ''' with the default 128-bit block and PKCS7 padding. Because there is no IV, equal input and
    ''' password always give equal output. Characters outside ASCII become "?" before encryption, so
    ''' they do not round-trip. For example, a 5-character input pads to one 16-byte block, which is
    ''' 24 Base64 characters. Any failure returns "".
    ''' </summary>
    Public Shared Function AES_Encrypt(ByVal input As String, ByVal pass As String) As String
        Dim AES As New System.Security.Cryptography.RijndaelManaged
        Dim Hash_AES As New System.Security.Cryptography.MD5CryptoServiceProvider
        Dim encrypted As String = ""
        Try
            Dim Hash(31) As Byte
            Dim Temp As Byte() = Hash_AES.ComputeHash(System.Text.ASCIIEncoding.ASCII.GetBytes(pass))
            Array.Copy(Temp, 0, Hash, 0, 16)
            Array.Copy(Temp, 0, Hash, 15, 16)
            AES.Key = Hash
            AES.Mode = CipherMode.ECB
            Dim Encryptor As System.Security.Cryptography.ICryptoTransform = AES.CreateEncryptor
            Dim Buffer As Byte() = System.Text.ASCIIEncoding.ASCII.GetBytes(input)
            encrypted = Convert.ToBase64String(Encryptor.TransformFinalBlock(Buffer, 0, Buffer.Length))
            Return encrypted
        Catch ex As Exception
            Return ""
        End Try


    End Function
    ''' <summary>
    ''' Must build the key exactly as AES_Encrypt does. A wrong password usually produces a padding
    ''' error, and input that is not Base64 throws; both are caught and return "".
    ''' </summary>
    Public Shared Function AES_Decrypt(ByVal input As String, ByVal pass As String) As String
        Dim AES As New System.Security.Cryptography.RijndaelManaged
        Dim Hash_AES As New System.Security.Cryptography.MD5CryptoServiceProvider
        Dim decrypted As String = ""
        Try
            Dim Hash(31) As Byte
            Dim Temp As Byte() = Hash_AES.ComputeHash(System.Text.ASCIIEncoding.ASCII.GetBytes(pass))
            Array.Copy(Temp, 0, Hash, 0, 16)
            Array.Copy(Temp, 0, Hash, 15, 16)
            AES.Key = Hash
            AES.Mode = CipherMode.ECB
            Dim Decryptor As System.Security.Cryptography.ICryptoTransform = AES.CreateDecryptor
            Dim Buffer As Byte() = Convert.FromBase64String(input)
            decrypted = System.Text.ASCIIEncoding.ASCII.GetString(Decryptor.TransformFinalBlock(Buffer, 0, Buffer.Length))
            Return decrypted
        Catch ex As Exception
            Return ""
        End Try

    End Function

    ''' <summary>
    ''' Returns the Version column from the first row of General. It gives "" when the table is
    ''' empty (Read finds nothing and GetString throws), when the value is NULL, or on a connection
    ''' error.
    ''' </summary>
    Public Shared Function GetCurrentVersionNumber() As String
        Try
            ' Check for current version number
            Dim SqlUser As New SqlCommand("SELECT Version from General", SqlConn)
            Dim Reader As SqlDataReader = Nothing
            Try
                Dim TheReturnedSequel As String

                Reader = SqlUser.ExecuteReader()
                If Reader.FieldCount > 0 Then
                    Reader.Read()
                    TheReturnedSequel = Reader.GetString(0)
                    Return TheReturnedSequel
                Else
                    TheReturnedSequel = ""
                    Return TheReturnedSequel
                End If
            Catch ex As Exception
                Return ""
            Finally
                If Reader IsNot Nothing Then
                    If Not Reader.IsClosed Then
                        Reader.Close()
                    End If
                End If
            End Try
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Inserts a trial row for this machine with Date set to 14 days ahead, the expiry that
    ''' ValidateTrialPeriod measures, and an empty ProductKey. GetServerProductKey returns that
    ''' empty key as "", which makes Validate treat the machine as a trial. On any failure the
    ''' machine identifier is shown in a message box and False is returned.
    ''' </summary>
    Public Shared Function RegisterTrial() As Boolean
        ' Register Trial
        Try
            Dim SqlUser As New SqlCommand("INSERT INTO Registrations (Date, Serial, ProductKey, AcceptedEULA) VALUES (DateAdd(dd, 14, GetDate()), @SN, '', GETDATE())", SqlConn)
            ' Set the new serial number
            SqlUser.Parameters.Clear()
            SqlUser.Parameters.Add("@SN", SqlDbType.NVarChar).Value = GetHDSerialNumber() & GetBIOSSerialNumber
            SqlUser.ExecuteNonQuery()

            ' Close connection
            Conn.Close()
            RegisterTrial = True
            Exit Function

        Catch ex As Exception
            MsgBox(GetHDSerialNumber() & GetBIOSSerialNumber)
            RegisterTrial = False
        End Try
    End Function

    ''' <summary>
    ''' Follows the same pattern as GetCurrentVersionNumber, for the Link column of the first
    ''' General row. Any failure, including a missing row or NULL value, yields "".
    ''' </summary>
    Public Shared Function GetUpdaterLink() As String
        GetUpdaterLink = ""
        Try
            ' Check for updater link
            Dim SqlUser As New SqlCommand("SELECT Link from General", SqlConn)
            Dim Reader As SqlDataReader = Nothing
            Try
                Dim TheReturnedSequel As String

                Reader = SqlUser.ExecuteReader()
                If Reader.FieldCount > 0 Then
                    Reader.Read()
                    TheReturnedSequel = Reader.GetString(0)
                    Return TheReturnedSequel
                Else
                    TheReturnedSequel = ""
                    Return TheReturnedSequel
                End If
            Catch ex As Exception
                Return ""
            Finally
                If Reader IsNot Nothing Then
                    If Not Reader.IsClosed Then
                        Reader.Close()
                    End If
                End If
            End Try
        Catch ex As Exception
            Return ""
        End Try
    End Function
End Class
