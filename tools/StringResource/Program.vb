Imports System.IO

' Build step of App.vbproj: wraps the page's string resource text into a .res file
' holding one Win32 resource of type 0xEBB, id 101, language 0.
Module Program
    Sub Main(ByVal args As String())
        Dim data As Byte() = File.ReadAllBytes(args(0))
        Using writer As New BinaryWriter(File.Create(args(1)))
            For Each entry As Integer() In {New Integer() {0, 0, 0}, New Integer() {data.Length, &HEBB, 101}}
                writer.Write(entry(0))
                writer.Write(32)
                writer.Write(CUShort(&HFFFF)) : writer.Write(CUShort(entry(1)))
                writer.Write(CUShort(&HFFFF)) : writer.Write(CUShort(entry(2)))
                writer.Write(New Byte(15) {})
            Next
            writer.Write(data)
            writer.Write(New Byte((3 - (data.Length + 3) Mod 4) - 1) {})
        End Using
    End Sub
End Module
