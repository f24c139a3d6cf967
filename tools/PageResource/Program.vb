Imports System.IO

''' <summary>
''' Writes a page's literal markup (a text file) as a Win32 resource file (.res) holding one RCDATA resource named 101,
''' where the compiled page's ReadStringResource finds it once the compiler embeds the file.
''' Usage: PageResource source.txt target.res
''' </summary>
Module Program

    Sub Main(args As String())
        Dim data As Byte() = File.ReadAllBytes(args(0))
        Using w As New BinaryWriter(File.Create(args(1)))
            WriteHeader(w, 0, 0, 0)       ' the empty entry that opens every .res file
            WriteHeader(w, data.Length, 10, 101)
            w.Write(data)
            w.Write(New Byte((4 - data.Length Mod 4) Mod 4 - 1) {})
        End Using
    End Sub

    Private Sub WriteHeader(w As BinaryWriter, size As Integer, type As UShort, name As UShort)
        w.Write(size)
        w.Write(32)                       ' header size
        w.Write(&HFFFFUS) : w.Write(type)
        w.Write(&HFFFFUS) : w.Write(name)
        w.Write(0)                        ' data version
        w.Write(If(size = 0, 0US, &H30US)) ' memory flags: pure, moveable
        w.Write(If(size = 0, 0US, &H409US)) ' language: English (United States)
        w.Write(0)                        ' version
        w.Write(0)                        ' characteristics
    End Sub

End Module
