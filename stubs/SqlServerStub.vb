' Stand-in for Microsoft SQL Server, so that STSS can run where no SQL Server runs.
' It listens on 127.0.0.1 and speaks the part of TDS that SqlClient uses for Open, ExecuteNonQuery
' and Close: PRELOGIN (no encryption), LOGIN7 for one user id and password, and SQL batches, which
' it runs in SQLite, one file per database name (Northwind gives Northwind.db in the working folder).
' Start: mono SqlServerStub.exe PORT USER PASSWORD
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading
Imports Microsoft.Data.Sqlite

Module SqlServerStub

    Private User As String
    Private Password As String
    ' One open SQLite connection per database name, shared by all client connections.
    Private Databases As New Dictionary(Of String, SqliteConnection)

    Sub Main(ByVal args() As String)
        User = args(1)
        Password = args(2)
        Dim listener As New TcpListener(IPAddress.Loopback, Convert.ToInt32(args(0)))
        listener.Start()
        Console.WriteLine("SQL Server stand-in listening on 127.0.0.1:" & args(0))
        Do
            Dim client As TcpClient = listener.AcceptTcpClient()
            Dim worker As New Thread(Sub() Serve(client))
            worker.IsBackground = True
            worker.Start()
        Loop
    End Sub

    Private Sub Serve(ByVal client As TcpClient)
        Dim stream As NetworkStream = client.GetStream()
        Dim db As SqliteConnection = Nothing
        Dim type As Integer
        Try
            Dim message As Byte() = ReadMessage(stream, type)
            While message IsNot Nothing
                Select Case type
                    Case &H12
                        ' PRELOGIN: VERSION 15.0 at offset 11, ENCRYPTION 0x02 (not supported) at offset 17
                        Send(stream, New Byte() {0, 0, 11, 0, 6, 1, 0, 17, 0, 1, &HFF, 15, 0, 0, 0, 0, 0, 2})
                    Case &H10
                        db = Login(stream, message)
                    Case &H1
                        Execute(stream, db, message)
                End Select
                message = ReadMessage(stream, type)
            End While
        Catch ex As IOException
            ' the client went away
        Finally
            client.Close()
        End Try
    End Sub

    ' Reads the packets of one message up to the one with the end-of-message status bit.
    Private Function ReadMessage(ByVal stream As Stream, ByRef type As Integer) As Byte()
        Dim body As New MemoryStream()
        Dim header(7) As Byte
        Do
            If Not ReadAll(stream, header) Then
                Return Nothing
            End If
            type = header(0)
            Dim data((header(2) * 256 + header(3)) - 9) As Byte
            If Not ReadAll(stream, data) Then
                Return Nothing
            End If
            body.Write(data, 0, data.Length)
        Loop Until (header(1) And 1) = 1
        Return body.ToArray()
    End Function

    Private Function ReadAll(ByVal stream As Stream, ByVal buffer As Byte()) As Boolean
        Dim done As Integer = 0
        While done < buffer.Length
            Dim count As Integer = stream.Read(buffer, done, buffer.Length - done)
            If count = 0 Then
                Return False
            End If
            done += count
        End While
        Return True
    End Function

    ' Sends a reply as one tabular result packet (type 0x04) with the end-of-message bit.
    Private Sub Send(ByVal stream As Stream, ByVal payload As Byte())
        Dim length As Integer = payload.Length + 8
        stream.Write(New Byte() {4, 1, CByte(length >> 8), CByte(length And &HFF), 0, 0, 1, 0}, 0, 8)
        stream.Write(payload, 0, payload.Length)
    End Sub

    Private Function Login(ByVal stream As Stream, ByVal message As Byte()) As SqliteConnection
        Dim userName As String = LoginField(message, 40, False)
        Dim database As String = LoginField(message, 68, False)
        Dim reply As New BinaryWriter(New MemoryStream(), Encoding.Unicode)
        If userName <> User OrElse LoginField(message, 44, True) <> Password Then
            WriteError(reply, 18456, 14, "Login failed for user '" & userName & "'.")
            WriteDone(reply, 2, 0)
            Send(stream, CType(reply.BaseStream, MemoryStream).ToArray())
            Return Nothing
        End If
        ' ENVCHANGE: database
        reply.Write(CByte(&HE3))
        reply.Write(CShort(3 + database.Length * 2))
        reply.Write(CByte(1))
        WriteBVarChar(reply, database)
        reply.Write(CByte(0))
        ' LOGINACK: SQL interface, TDS 7.4, program name and version
        reply.Write(CByte(&HAD))
        reply.Write(CShort(10 + 2 * "SQL Server".Length))
        reply.Write(New Byte() {1, &H74, 0, 0, 4})
        WriteBVarChar(reply, "SQL Server")
        reply.Write(New Byte() {15, 0, 0, 0})
        WriteDone(reply, 0, 0)
        Send(stream, CType(reply.BaseStream, MemoryStream).ToArray())
        SyncLock Databases
            If Not Databases.ContainsKey(database) Then
                Databases(database) = New SqliteConnection("Data Source=" & database & ".db")
                Databases(database).Open()
            End If
            Return Databases(database)
        End SyncLock
    End Function

    ' A LOGIN7 field: its offset and length in characters stand at position at of the login record.
    Private Function LoginField(ByVal message As Byte(), ByVal at As Integer, ByVal password As Boolean) As String
        Dim bytes(BitConverter.ToUInt16(message, at + 2) * 2 - 1) As Byte
        Array.Copy(message, BitConverter.ToUInt16(message, at), bytes, 0, bytes.Length)
        If password Then
            ' the client swapped the nibbles of each byte and XORed it with 0xA5
            For k As Integer = 0 To bytes.Length - 1
                Dim b As Integer = bytes(k) Xor &HA5
                bytes(k) = CByte(((b << 4) Or (b >> 4)) And &HFF)
            Next
        End If
        Return Encoding.Unicode.GetString(bytes)
    End Function

    ' SQL batch: ALL_HEADERS (its first 4 bytes give its length), then the SQL text in UTF-16.
    Private Sub Execute(ByVal stream As Stream, ByVal db As SqliteConnection, ByVal message As Byte())
        Dim headers As Integer = BitConverter.ToInt32(message, 0)
        Dim sql As String = Encoding.Unicode.GetString(message, headers, message.Length - headers)
        Dim reply As New BinaryWriter(New MemoryStream(), Encoding.Unicode)
        Try
            Dim rows As Integer
            SyncLock db
                Using command As SqliteCommand = db.CreateCommand()
                    command.CommandText = sql
                    rows = command.ExecuteNonQuery()
                End Using
            End SyncLock
            WriteDone(reply, &H10, rows)
        Catch ex As SqliteException
            WriteError(reply, 50000, 16, ex.Message)
            WriteDone(reply, 2, 0)
        End Try
        Send(stream, CType(reply.BaseStream, MemoryStream).ToArray())
    End Sub

    ' ERROR token: number, state, class, message, server name, procedure name, line number
    Private Sub WriteError(ByVal reply As BinaryWriter, ByVal number As Integer, ByVal severity As Byte, ByVal text As String)
        reply.Write(CByte(&HAA))
        reply.Write(CShort(14 + text.Length * 2))
        reply.Write(number)
        reply.Write(CByte(1))
        reply.Write(severity)
        reply.Write(CShort(text.Length))
        reply.Write(Encoding.Unicode.GetBytes(text))
        reply.Write(New Byte() {0, 0})
        reply.Write(1)
    End Sub

    ' DONE token: status (0x02 error, 0x10 count valid), current command, row count
    Private Sub WriteDone(ByVal reply As BinaryWriter, ByVal status As Short, ByVal rows As Long)
        reply.Write(CByte(&HFD))
        reply.Write(status)
        reply.Write(CShort(0))
        reply.Write(rows)
    End Sub

    Private Sub WriteBVarChar(ByVal reply As BinaryWriter, ByVal text As String)
        reply.Write(CByte(text.Length))
        reply.Write(Encoding.Unicode.GetBytes(text))
    End Sub

End Module
