''' <summary>
''' Opens the file read-only while letting others read and write it, checks that it starts with the
''' AC1015 tag, and reads a table of 9-byte header records to find the address held by the type-2
''' record. It then scans forward from the header's first-page offset, up to that address, for a
''' marker byte followed by a fixed 14-byte signature. At the first match it reads seven and then
''' ten length-prefixed ASCII entries, three code-and-Double pairs and one more length-prefixed
''' name, then stops. A different tag or an unknown record type ends the method early.
''' </summary>
Public NotInheritable Class SMI2000Easy

    Public Shared Sub read2000B(ByVal filename As String)

        Dim indBlockSpaceData As Integer

        Using str_dwg = New IO.FileStream(filename, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.ReadWrite)
            Using rdb_dwg = New IO.BinaryReader(str_dwg)

                Dim DwgVersion As String
                Dim first_pg_pos As Long
                DwgVersion = New String(rdb_dwg.ReadChars(6))
                ' The comparison ignores case; any other six characters end the method before
                ' anything else is read.
                If Not DwgVersion.Equals("AC1015", StringComparison.InvariantCultureIgnoreCase) Then Exit Sub


                ' Skipping 7 bytes puts the first-page offset at byte 13 and, after four more
                ' skipped bytes, the record count at byte 21.
                rdb_dwg.ReadBytes(7)
                first_pg_pos = rdb_dwg.ReadInt32
                rdb_dwg.ReadBytes(2)
                rdb_dwg.ReadBytes(2)
                Dim cnt_records As Integer = rdb_dwg.ReadInt32

                Dim i As Integer, rec_type As Byte, rec_address As Int32, rec_size As Int32

                ' Records start at offset 25 and are 9 bytes each: a type byte, an address Int32
                ' and a size Int32.
                For i = 0 To cnt_records - 1
                    rec_type = rdb_dwg.ReadByte
                    rec_address = rdb_dwg.ReadInt32
                    rec_size = rdb_dwg.ReadInt32

                    ' Types 0 to 5 are accepted but only type 2 is kept; with several type-2
                    ' records the last address wins, and any other type ends the method partway
                    ' through the table.
                    Select Case rec_type
                        Case 0
                        Case 1

                        Case 2
                            indBlockSpaceData = rec_address
                        Case 3

                        Case 4

                        Case 5

                        Case Else
                            Exit Sub
                    End Select

                Next

                ' The scan starts at the header's offset, not at the end of the record table.
                str_dwg.Seek(first_pg_pos, IO.SeekOrigin.Begin)

                Dim signature As Byte()
                signature = {87, 71, 80, 82, 79, 80, 83, 32, 67, 79, 79, 75, 73, 69}

                ' The bound is the address of the type-2 record, or the last place a whole signature
                ' still fits in the file if that comes first. If there is none it stays 0, and the
                ' loop never runs.
                While str_dwg.Position < Math.Min(indBlockSpaceData, str_dwg.Length - signature.Length)
                    Dim cur_byte As Byte
                    cur_byte = rdb_dwg.ReadByte

                    ' The loop runs only while Position is below Length minus 14, so after the
                    ' marker 14 signature bytes always remain: with Length 100 the last marker
                    ' read is at 85 and the signature ends at byte 100.
                    If cur_byte = 68 Then
                        Dim candidate As Byte()
                        candidate = rdb_dwg.ReadBytes(signature.Length)
                        For i = 0 To signature.Length - 1
                            If candidate(i) <> signature(i) Then
                                ' On a mismatch the stream moves back 14 bytes, so the next read
                                ' is the byte right after the marker; Continue While leaves the
                                ' For and restarts the While.
                                str_dwg.Seek(0 - signature.Length, IO.SeekOrigin.Current)
                                Continue While
                            End If
                        Next

                        Dim fcnt As Integer

                        Dim fCodeCur As Int16, cntChCur As Int16, bytes1() As Byte, strXDVal As String

                        Dim sLaypPrint As String


                        ' Each entry is an Int16 code, an Int16 length, one skipped byte, then
                        ' that many bytes decoded as ASCII; a negative length makes ReadBytes
                        ' throw.
                        For fcnt = 0 To 6
                            fCodeCur = rdb_dwg.ReadInt16
                            cntChCur = rdb_dwg.ReadInt16
                            rdb_dwg.ReadByte()
                            bytes1 = rdb_dwg.ReadBytes(cntChCur)
                            strXDVal = System.Text.Encoding.ASCII.GetString(bytes1)
                        Next


                        ' Ten more entries follow with the same layout, each decoded string
                        ' replacing the previous one in strXDVal.
                        For fcnt = 0 To 9
                            fCodeCur = rdb_dwg.ReadInt16
                            cntChCur = rdb_dwg.ReadInt16
                            rdb_dwg.ReadByte()
                            bytes1 = rdb_dwg.ReadBytes(cntChCur)
                            strXDVal = System.Text.Encoding.ASCII.GetString(bytes1)
                        Next

                        Dim vp_leftdwg_pt As Double, vp_rightdwg_pt As Double, vp_topdwg_pt As Double, _
                            vp_bottomdwg_pt As Double, vp_leftpaper_pt As Double, vp_rightpaper_pt As Double, _
                            vp_toppaper_pt As Double, vp_bottompaper_pt As Double

                        ' Each pass reads an Int16 code and a Double, and each Double overwrites
                        ' vp_leftdwg_pt, so it ends holding the third.
                        For fcnt = 0 To 2
                            fCodeCur = rdb_dwg.ReadInt16
                            vp_leftdwg_pt = rdb_dwg.ReadDouble
                        Next

                        ' The name entry uses the same code, length and skipped-byte layout as the
                        ' earlier entries.
                        fCodeCur = rdb_dwg.ReadInt16
                        Dim cntChLaypName As Int16
                        cntChLaypName = rdb_dwg.ReadInt16()
                        rdb_dwg.ReadByte()


                        Dim bytes_layp() As Byte

                        bytes_layp = rdb_dwg.ReadBytes(cntChLaypName)

                        sLaypPrint = System.Text.Encoding.ASCII.GetString(bytes_layp)

                        ' Only the first signature match is read.
                        Exit While
                    End If
                End While
            End Using
        End Using

    End Sub

End Class
