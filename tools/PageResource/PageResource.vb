Imports System.IO

' Build step of App.vbproj: writes the page's string resource (a text file) as the .res file
' that the compiler embeds: an empty entry, then the data under type 0xEBB and name 101, as
' ASP.NET reads it. Arguments: the text file, the .res file.
Module PageResource
    Sub Main(args As String())
        Dim data As Byte() = File.ReadAllBytes(args(0))
        Using w As New BinaryWriter(File.Create(args(1)))
            w.Write(0) : w.Write(32) : w.Write(&HFFFF) : w.Write(&HFFFF) : w.Write(New Byte(15) {})
            w.Write(data.Length) : w.Write(32) : w.Write(&HEBBFFFF) : w.Write(&H65FFFF)
            w.Write(0) : w.Write(CShort(&H30)) : w.Write(CShort(0)) : w.Write(0L)
            w.Write(data) : w.Write(New Byte((4 - data.Length Mod 4) Mod 4 - 1) {})
        End Using
    End Sub
End Module
