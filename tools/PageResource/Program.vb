Imports System.IO

' Build step of App.vbproj: writes the page's literal markup (argument 1) as a Win32 .res file
' (argument 2) holding one resource, 101 of type 0xEBB, where ASP.NET's ReadStringResource looks.
Module Program
    Sub Main(ByVal args As String())
        Dim data As Byte() = File.ReadAllBytes(args(0))
        Using w As New BinaryWriter(File.Create(args(1)))
            ' An empty entry opens every .res file; each entry's header is 32 bytes.
            For Each entry As Integer() In {New Integer() {0, 0, 0}, New Integer() {data.Length, &HEBB, 101}}
                w.Write(entry(0))
                w.Write(32)
                w.Write(&HFFFFUS)
                w.Write(CUShort(entry(1)))
                w.Write(&HFFFFUS)
                w.Write(CUShort(entry(2)))
                w.Write(New Byte(15) {})
            Next
            w.Write(data)
            w.Write(New Byte((4 - data.Length Mod 4) Mod 4 - 1) {})
        End Using
    End Sub
End Module
