' Build tool: writes a page's literal markup (first argument) as a .res file (second argument) that holds it
' as the native string resource which the precompiled ASP.NET page class reads by offset: type 0xEBB, name 101.
' A .res file is a 32-byte empty entry, then each entry's header, with type and name as 0xFFFF + id, and its data.
Module Program

    Sub Main(args As String())
        Dim data As Byte() = IO.File.ReadAllBytes(args(0))
        Using writer As New IO.BinaryWriter(IO.File.Create(args(1)))
            WriteHeader(writer, 0, 0, 0, 0)
            WriteHeader(writer, data.Length, &HEBBS, 101S, &H30S)
            writer.Write(data)
            Do While writer.BaseStream.Length Mod 4 <> 0
                writer.Write(CByte(0))
            Loop
        End Using
    End Sub

    Private Sub WriteHeader(writer As IO.BinaryWriter, dataSize As Integer, type As Short, name As Short, memoryFlags As Short)
        writer.Write(dataSize)
        writer.Write(32)
        writer.Write(&HFFFFUS) : writer.Write(type)
        writer.Write(&HFFFFUS) : writer.Write(name)
        writer.Write(0)           ' data version
        writer.Write(memoryFlags)
        writer.Write(0S)          ' language
        writer.Write(0)           ' version
        writer.Write(0)           ' characteristics
    End Sub

End Module
