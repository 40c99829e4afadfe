'Stand-in for SQL Server, which does not run here. It listens on 127.0.0.1 (port from its first
'argument, 1433 by default), builds an SQLite database from Cottages.sql (or the script named by
'its second argument), and speaks as much of MS-TDS as System.Data.SqlClient needs for this
'program: PRELOGIN without encryption, LOGIN7 (any login is taken), and SQLBatch, whose text runs
'on the SQLite database and whose rows come back typed NVARCHAR, BIT or MONEY.
Module SqlServerStandIn

    Private Const SERVER_NAME As String = "SQL Server stand-in"
    Private mconDatabase As SqliteConnection

    Sub Main(ByVal args() As String)
        Dim intPort As Integer = 1433
        Dim strScript As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Cottages.sql")
        If args.Length > 0 Then intPort = CInt(args(0))
        If args.Length > 1 Then strScript = args(1)

        mconDatabase = New SqliteConnection("Data Source=:memory:")
        mconDatabase.Open()
        Dim cmdScript As New SqliteCommand(File.ReadAllText(strScript), mconDatabase)
        cmdScript.ExecuteNonQuery()

        Dim lsnServer As New TcpListener(IPAddress.Loopback, intPort)
        lsnServer.Start()
        Console.WriteLine(SERVER_NAME & " listening on 127.0.0.1:" & intPort)
        Do
            Dim thrClient As New Threading.Thread(AddressOf Serve)
            thrClient.IsBackground = True
            thrClient.Start(lsnServer.AcceptTcpClient())
        Loop
    End Sub

    Private Sub Serve(ByVal objClient As Object)
        Using tcpClient As TcpClient = CType(objClient, TcpClient)
            Dim stmClient As NetworkStream = tcpClient.GetStream()
            Dim bytType As Byte
            Dim bytMessage() As Byte = ReadMessage(stmClient, bytType)
            Do Until bytMessage Is Nothing
                ' Only PRELOGIN, LOGIN7 and SQLBatch get a reply. Any other message, such as an
                ' RPC request or an attention, is read and dropped with nothing sent back, whereas
                ' SQL Server answers each one.
                Select Case bytType
                    Case &H12 'PRELOGIN: VERSION 15.0, ENCRYPTION NOT_SUP
                        Send(stmClient, New Byte() {0, 0, 11, 0, 6, 1, 0, 17, 0, 1, &HFF, 15, 0, 0, 0, 0, 0, 2})
                    Case &H10 'LOGIN7
                        Send(stmClient, LoginReply())
                    Case &H1 'SQLBatch
                        Send(stmClient, RunBatch(bytMessage))
                End Select
                bytMessage = ReadMessage(stmClient, bytType)
            Loop
        End Using
    End Sub

    'Reads one message (all its packets up to end of message); Nothing when the client has gone.
    Private Function ReadMessage(ByVal stmClient As Stream, ByRef bytType As Byte) As Byte()
        Dim msMessage As New MemoryStream()
        Dim bytHeader(7) As Byte
        Do
            If Not ReadAll(stmClient, bytHeader) Then Return Nothing
            bytType = bytHeader(0)
            Dim bytData(bytHeader(2) * 256 + bytHeader(3) - 9) As Byte
            If Not ReadAll(stmClient, bytData) Then Return Nothing
            msMessage.Write(bytData, 0, bytData.Length)
        Loop Until (bytHeader(1) And 1) = 1
        Return msMessage.ToArray()
    End Function

    Private Function ReadAll(ByVal stmClient As Stream, ByVal bytBuffer() As Byte) As Boolean
        Dim intRead As Integer = 0
        Do While intRead < bytBuffer.Length
            Dim intCount As Integer = stmClient.Read(bytBuffer, intRead, bytBuffer.Length - intRead)
            If intCount = 0 Then Return False
            intRead += intCount
        Loop
        Return True
    End Function

    'Sends a reply as tabular result packets of at most 4096 bytes.
    Private Sub Send(ByVal stmClient As Stream, ByVal bytReply() As Byte)
        Dim intOffset As Integer = 0
        Dim bytPacketId As Byte = 1
        Do
            Dim intCount As Integer = Math.Min(4088, bytReply.Length - intOffset)
            Dim intLength As Integer = intCount + 8
            Dim bytStatus As Byte = If(intOffset + intCount = bytReply.Length, CByte(1), CByte(0))
            stmClient.Write(New Byte() {4, bytStatus, CByte(intLength \ 256), CByte(intLength Mod 256), 0, 0, bytPacketId, 0}, 0, 8)
            stmClient.Write(bytReply, intOffset, intCount)
            intOffset += intCount
            bytPacketId = CByte((bytPacketId + 1) Mod 256)
        Loop While intOffset < bytReply.Length
    End Sub

    'LOGINACK (TDS 7.4), ENVCHANGE of the database to Cottages, DONE.
    Private Function LoginReply() As Byte()
        Dim msReply As New MemoryStream()
        Dim bwReply As New BinaryWriter(msReply, Encoding.Unicode)
        bwReply.Write(CByte(&HAD))
        bwReply.Write(CUShort(1 + 4 + 1 + SERVER_NAME.Length * 2 + 4))
        bwReply.Write(New Byte() {1, &H74, 0, 0, 4})
        WriteBVarChar(bwReply, SERVER_NAME)
        bwReply.Write(New Byte() {15, 0, 0, 0})
        bwReply.Write(CByte(&HE3))
        bwReply.Write(CUShort(1 + 1 + 16 + 1))
        bwReply.Write(CByte(1))
        WriteBVarChar(bwReply, "Cottages")
        WriteBVarChar(bwReply, "")
        WriteDone(bwReply, 0, 0, 0)
        Return msReply.ToArray()
    End Function

    'Runs the batch's text (behind its ALL_HEADERS) and answers with its rows, or an ERROR token.
    Private Function RunBatch(ByVal bytMessage() As Byte) As Byte()
        Dim intHeaders As Integer = BitConverter.ToInt32(bytMessage, 0)
        Dim strSql As String = Encoding.Unicode.GetString(bytMessage, intHeaders, bytMessage.Length - intHeaders)
        Dim msReply As New MemoryStream()
        Dim bwReply As New BinaryWriter(msReply, Encoding.Unicode)
        ' All clients' batches run one at a time on the single SQLite connection, whereas SQL
        ' Server runs separate sessions concurrently.
        SyncLock mconDatabase
            Try
                Using rdrRows As SqliteDataReader = New SqliteCommand(strSql, mconDatabase).ExecuteReader()
                    Dim lngRows As Long = 0
                    If rdrRows.FieldCount > 0 Then
                        Dim strTypes(rdrRows.FieldCount - 1) As String
                        For intColumn As Integer = 0 To strTypes.Length - 1
                            strTypes(intColumn) = ColumnType(rdrRows, intColumn)
                        Next
                        WriteColumns(bwReply, rdrRows, strTypes)
                        Do While rdrRows.Read()
                            WriteRow(bwReply, rdrRows, strTypes)
                            lngRows += 1
                        Loop
                    Else
                        lngRows = rdrRows.RecordsAffected
                    End If
                    WriteDone(bwReply, &H10, &HC1, lngRows)
                End Using
            Catch ex As SqliteException
                ' Every SQLite failure is reported with the same fixed error number and severity,
                ' whereas SQL Server gives each kind of error its own number and severity.
                bwReply.Write(CByte(&HAA))
                bwReply.Write(CUShort(4 + 1 + 1 + 2 + ex.Message.Length * 2 + 1 + SERVER_NAME.Length * 2 + 1 + 4))
                bwReply.Write(50000)
                bwReply.Write(New Byte() {1, 16})
                bwReply.Write(CUShort(ex.Message.Length))
                bwReply.Write(Encoding.Unicode.GetBytes(ex.Message))
                WriteBVarChar(bwReply, SERVER_NAME)
                WriteBVarChar(bwReply, "")
                bwReply.Write(1)
                WriteDone(bwReply, 2, 0, 0)
            End Try
        End SyncLock
        Return msReply.ToArray()
    End Function

    'The SQL Server type of a column, from the type the script declared for it.
    Private Function ColumnType(ByVal rdrRows As SqliteDataReader, ByVal intColumn As Integer) As String
        Dim strDeclared As String = rdrRows.GetDataTypeName(intColumn).ToUpperInvariant()
        If strDeclared.StartsWith("BIT") OrElse strDeclared.StartsWith("MONEY") Then Return strDeclared
        Return "NVARCHAR"
    End Function

    'COLMETADATA: each column nullable, as NVARCHAR(4000) with a Latin1 collation, BITN or MONEYN.
    Private Sub WriteColumns(ByVal bwReply As BinaryWriter, ByVal rdrRows As SqliteDataReader, ByVal strTypes() As String)
        bwReply.Write(CByte(&H81))
        bwReply.Write(CUShort(rdrRows.FieldCount))
        For intColumn As Integer = 0 To rdrRows.FieldCount - 1
            bwReply.Write(0)
            bwReply.Write(CUShort(1))
            Select Case strTypes(intColumn)
                Case "BIT" : bwReply.Write(New Byte() {&H68, 1})
                Case "MONEY" : bwReply.Write(New Byte() {&H6E, 8})
                Case Else : bwReply.Write(New Byte() {&HE7, &H40, &H1F, 9, 4, &HD0, 0, &H34})
            End Select
            WriteBVarChar(bwReply, rdrRows.GetName(intColumn))
        Next
    End Sub

    Private Sub WriteRow(ByVal bwReply As BinaryWriter, ByVal rdrRows As SqliteDataReader, ByVal strTypes() As String)
        bwReply.Write(CByte(&HD1))
        For intColumn As Integer = 0 To rdrRows.FieldCount - 1
            Dim objValue As Object = rdrRows.GetValue(intColumn)
            Dim blnNull As Boolean = objValue Is DBNull.Value
            Select Case strTypes(intColumn)
                Case "BIT"
                    If blnNull Then
                        bwReply.Write(CByte(0))
                    Else
                        bwReply.Write(New Byte() {1, If(Convert.ToBoolean(objValue), CByte(1), CByte(0))})
                    End If
                Case "MONEY"
                    If blnNull Then
                        bwReply.Write(CByte(0))
                    Else
                        'Eight bytes: the value in ten-thousandths, its high half first.
                        Dim lngMoney As Long = CLng(Convert.ToDecimal(objValue) * 10000)
                        bwReply.Write(CByte(8))
                        bwReply.Write(CInt(lngMoney >> 32))
                        bwReply.Write(CUInt(lngMoney And &HFFFFFFFFL))
                    End If
                Case Else
                    If blnNull Then
                        bwReply.Write(CUShort(&HFFFF))
                    Else
                        Dim bytText() As Byte = Encoding.Unicode.GetBytes(Convert.ToString(objValue))
                        bwReply.Write(CUShort(bytText.Length))
                        bwReply.Write(bytText)
                    End If
            End Select
        Next
    End Sub

    Private Sub WriteDone(ByVal bwReply As BinaryWriter, ByVal intStatus As Integer, ByVal intCommand As Integer, ByVal lngRows As Long)
        bwReply.Write(CByte(&HFD))
        bwReply.Write(CUShort(intStatus))
        bwReply.Write(CUShort(intCommand))
        bwReply.Write(lngRows)
    End Sub

    Private Sub WriteBVarChar(ByVal bwReply As BinaryWriter, ByVal strText As String)
        bwReply.Write(CByte(strText.Length))
        bwReply.Write(Encoding.Unicode.GetBytes(strText))
    End Sub

End Module
