Imports System.IO

''' <summary>
''' StringResource SOURCE OUTPUT: writes OUTPUT as a .res file that holds the bytes of SOURCE as the
''' entry of type RT_RCDATA (10) and name 101, where the precompiled page's ReadStringResource looks.
''' </summary>
Module Program
    Sub Main(ByVal args As String())
        Dim data As Byte() = File.ReadAllBytes(args(0))
        Using writer As New BinaryWriter(File.Create(args(1)))
            ' A .res file opens with an empty entry; each entry has a 32-byte header and its data
            ' padded to 4 bytes.
            For Each entry As Byte() In {New Byte() {}, data}
                Dim named As Boolean = entry.Length > 0
                writer.Write(entry.Length)
                writer.Write(32)
                writer.Write(CUShort(&HFFFF))
                writer.Write(CUShort(If(named, 10, 0)))
                writer.Write(CUShort(&HFFFF))
                writer.Write(CUShort(If(named, 101, 0)))
                writer.Write(0)
                writer.Write(CUShort(If(named, &H30, 0)))
                writer.Write(CUShort(0))
                writer.Write(0)
                writer.Write(0)
                writer.Write(entry)
                writer.Write(New Byte((4 - entry.Length Mod 4) Mod 4 - 1) {})
            Next
        End Using
    End Sub
End Module
