' Stand-in for SQL Server, for trying and testing Gedoc where no SQL Server can be had: it speaks just
' enough TDS for Mono's SqlClient and hands every statement on to SQLite, which does the real work.
' Usage: SqlServer <SQLite file> [port, 1433 by default]. A new file gets the schema of src/Gedoc.sql.
Module SqlServer
    Dim arquivo As String

    Sub Main(args As String())
        arquivo = "Data Source=" & args(0)
        If Not File.Exists(args(0)) Then
            Using banco As New SqliteConnection(arquivo)
                banco.Open()
                Dim comando = banco.CreateCommand()
                comando.CommandText = Traduzir(File.ReadAllText(Path.Combine(AppContext.BaseDirectory, "Gedoc.sql")))
                comando.ExecuteNonQuery()
            End Using
        End If
        ' Listens on loopback only, whereas SQL Server can accept clients from other machines.
        Dim servidor As New TcpListener(IPAddress.Loopback, If(args.Length > 1, CInt(args(1)), 1433))
        servidor.Start()
        Do
            Dim cliente = servidor.AcceptTcpClient()
            Task.Run(Sub() Atender(cliente))
        Loop
    End Sub

    ' Only what the schema needs: SQLite numbers an INTEGER PRIMARY KEY itself and knows no (MAX).
    Function Traduzir(sql As String) As String
        Return Regex.Replace(sql, "IDENTITY\(1,1\)|\(MAX\)", "", RegexOptions.IgnoreCase)
    End Function

    Sub Atender(cliente As TcpClient)
        Using rede = cliente.GetStream(), banco As New SqliteConnection(arquivo)
            banco.Open()
            Dim tamanho = 4096, tipo As Byte
            Try
                Do
                    Dim pedido = LerPacote(rede, tipo), saida As New MemoryStream, w As New BinaryWriter(saida)
                    If tipo = &H12 Then ' PRELOGIN: version; encryption not supported
                        w.Write(New Byte() {0, 0, 11, 0, 6, 1, 0, 17, 0, 1, &HFF, 11, 0, 0, 0, 0, 0, 2})
                    ElseIf tipo = &H10 Then ' LOGIN7: collation, packet size, LOGINACK, DONE
                        ' Only the packet size is read from LOGIN7; user, password and database
                        ' are never checked, unlike SQL Server, which rejects a bad login.
                        tamanho = BitConverter.ToInt32(pedido, 8)
                        Dim t = Encoding.Unicode.GetBytes(tamanho.ToString())
                        w.Write(New Byte() {&HE3, 8, 0, 7, 5, 9, 4, &HD0, 0, &H34, 0, &HE3, 3 + t.Length, 0, 4, t.Length \ 2})
                        w.Write(t)
                        w.Write(New Byte() {0, &HAD, 10, 0, 1, &H74, 0, 0, 4, 0, 11, 0, 0, 0})
                        Fim(w, 0, 0)
                    ElseIf tipo = 1 OrElse tipo = 3 Then
                        Executar(banco, pedido, tipo, w)
                    Else
                        ' Any other packet type, such as an attention, gets no reply, whereas SQL
                        ' Server acknowledges an attention with a DONE token.
                        Continue Do
                    End If
                    Enviar(rede, saida.ToArray(), tamanho)
                Loop
            Catch ex As IOException
            End Try
        End Using
    End Sub

    Sub Executar(banco As SqliteConnection, pedido As Byte(), tipo As Byte, w As BinaryWriter)
        Dim comando = banco.CreateCommand(), p = BitConverter.ToInt32(pedido, 0), sql As String = Nothing
        If tipo = 1 Then
            sql = Encoding.Unicode.GetString(pedido, p, pedido.Length - p)
        Else ' RPC sp_executesql: statement, declarations, then the parameters
            p += 6
            Dim i = 0
            Do While p < pedido.Length
                Dim nome = Encoding.Unicode.GetString(pedido, p + 1, pedido(p) * 2)
                p += 2 + pedido(p) * 2
                Dim valor = LerValor(pedido, p)
                If i = 0 Then
                    sql = valor
                ElseIf i > 1 Then
                    comando.Parameters.AddWithValue(nome, valor)
                End If
                i += 1
            Loop
        End If
        comando.CommandText = Traduzir(sql)
        Try
            Using r = comando.ExecuteReader()
                If r.FieldCount = 0 Then Fim(w, &H10, r.RecordsAffected) : Return
                ' Types from the table's columns, else from the first row's values
                Dim tipos = Enumerable.Range(0, r.FieldCount).Select(Function(c) r.GetDataTypeName(c).ToUpper()).Select(
                    Function(d) If(d.Contains("INT"), New Byte() {&H26, 4}, If(d.Contains("BIN") OrElse d = "BLOB",
                        New Byte() {&HA5, &HFF, &HFF}, New Byte() {&HE7, &HFF, &HFF, 9, 4, &HD0, 0, &H34}))).ToList()
                ' Integer columns always go out as 4-byte int, and every other column that is not
                ' binary as nvarchar(max), whatever types SQL Server would report.
                w.Write(CByte(&H81)) : w.Write(CShort(r.FieldCount))
                For c = 0 To r.FieldCount - 1
                    w.Write(0) : w.Write(CShort(1))
                    w.Write(tipos(c))
                    Dim nome = Encoding.Unicode.GetBytes(r.GetName(c))
                    w.Write(CByte(nome.Length \ 2)) : w.Write(nome)
                Next
                Dim linhas = 0
                Do While r.Read()
                    w.Write(CByte(&HD1))
                    For c = 0 To r.FieldCount - 1
                        Dim v = r.GetValue(c)
                        If tipos(c)(0) = &H26 Then
                            If IsDBNull(v) Then w.Write(CByte(0)) Else w.Write(CByte(4)) : w.Write(CInt(v))
                        ElseIf IsDBNull(v) Then
                            w.Write(-1L)
                        Else ' PLP: total length, one chunk, 0
                            Dim b As Byte() = If(TypeOf v Is Byte(), v, Encoding.Unicode.GetBytes(CStr(v)))
                            w.Write(CLng(b.Length))
                            If b.Length > 0 Then w.Write(b.Length) : w.Write(b)
                            w.Write(0)
                        End If
                    Next
                    linhas += 1
                Loop
                Fim(w, &H10, linhas)
            End Using
        Catch ex As SqliteException ' ERROR of class 16, then DONE with the error flag
            Dim m = Encoding.Unicode.GetBytes(ex.Message)
            ' Every SQLite error is sent as number 50000 with SQLite's message, not the error
            ' number SQL Server would give.
            w.Write(CByte(&HAA)) : w.Write(CShort(14 + m.Length)) : w.Write(50000)
            w.Write(New Byte() {1, 16}) : w.Write(CShort(m.Length \ 2)) : w.Write(m)
            w.Write(New Byte() {0, 0, 0, 0, 0, 0})
            Fim(w, 2, 0)
        End Try
    End Sub

    Sub Fim(w As BinaryWriter, estado As Short, linhas As Long)
        w.Write(CByte(&HFD)) : w.Write(estado) : w.Write(CShort(0)) : w.Write(linhas)
    End Sub

    Function LerValor(b As Byte(), ByRef p As Integer) As Object
        Dim tipo = b(p), max = BitConverter.ToUInt16(b, p + 1), dados As New MemoryStream
        If tipo = &H26 Then
            Dim n = b(p + 2)
            p += 3 + n
            If n = 0 Then Return DBNull.Value
            If n = 4 Then Return BitConverter.ToInt32(b, p - 4)
            Return BitConverter.ToInt64(b, p - 8)
        End If
        p += If(tipo = &HE7, 8, 3)
        If max = &HFFFF Then ' PLP: total length, chunks with a 4-byte length, 0 at the end
            Dim total = BitConverter.ToInt64(b, p)
            p += 8
            If total = -1 Then Return DBNull.Value
            Do
                Dim n = BitConverter.ToInt32(b, p)
                p += 4 + n
                If n = 0 Then Exit Do
                dados.Write(b, p - n, n)
            Loop
        Else
            Dim n = BitConverter.ToUInt16(b, p)
            p += 2
            If n = &HFFFF Then Return DBNull.Value
            dados.Write(b, p, n)
            p += n
        End If
        If tipo = &HE7 Then Return Encoding.Unicode.GetString(dados.ToArray())
        Return dados.ToArray()
    End Function

    Function LerPacote(rede As Stream, ByRef tipo As Byte) As Byte()
        Dim dados As New MemoryStream, cabecalho(7) As Byte
        Do
            rede.ReadExactly(cabecalho, 0, 8)
            tipo = cabecalho(0)
            Dim corpo(cabecalho(2) * 256 + cabecalho(3) - 9) As Byte
            rede.ReadExactly(corpo, 0, corpo.Length)
            dados.Write(corpo, 0, corpo.Length)
        Loop Until (cabecalho(1) And 1) = 1
        Return dados.ToArray()
    End Function

    Sub Enviar(rede As Stream, dados As Byte(), tamanho As Integer)
        Dim p = 0
        Do
            Dim n = Math.Min(tamanho - 8, dados.Length - p)
            p += n
            rede.Write(New Byte() {4, If(p = dados.Length, 1, 0), (n + 8) >> 8, (n + 8) And 255, 0, 0, 1, 0}, 0, 8)
            rede.Write(dados, p - n, n)
        Loop Until p = dados.Length
    End Sub
End Module
