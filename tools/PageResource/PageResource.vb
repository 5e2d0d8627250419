' Build step: writes a page's literal markup as the Win32 string resource (type 0xEBB, name 101) that
' TemplateControl.ReadStringResource reads. Usage: PageResource <markup file> <sizes> <output .res>
' The markup file holds the pieces in offset order, each after a line "<!--piece-->"; each piece is
' padded with spaces to its size from the semicolon-separated list.

Module PageResource
    Function Main(args As String()) As Integer
        Dim pieces = File.ReadAllText(args(0)).Split({"<!--piece-->" & vbLf}, StringSplitOptions.None).Skip(1).ToArray()
        Dim sizes = args(1).Split(";"c).Select(Function(s) Integer.Parse(s)).ToArray()
        If pieces.Length <> sizes.Length Then
            Console.Error.WriteLine("PageResource: {0} pieces for {1} sizes", pieces.Length, sizes.Length)
            Return 1
        End If
        Dim data As New MemoryStream
        For i = 0 To pieces.Length - 1
            Dim bytes = Encoding.UTF8.GetBytes(pieces(i).TrimEnd(ChrW(10)))
            If bytes.Length > sizes(i) Then
                Console.Error.WriteLine("PageResource: piece {0} has {1} bytes, more than {2}", i, bytes.Length, sizes(i))
                Return 1
            End If
            data.Write(bytes, 0, bytes.Length)
            data.Write(Encoding.ASCII.GetBytes(New String(" "c, sizes(i) - bytes.Length)), 0, sizes(i) - bytes.Length)
        Next
        Using w As New BinaryWriter(File.Create(args(2)))
            For Each word In {0, 32, &HFFFF, &HFFFF, 0, 0, 0, 0}
                w.Write(word)
            Next
            w.Write(CInt(data.Length))
            w.Write(32)
            w.Write(&HEBBFFFF)
            w.Write(&H65FFFF)
            w.Write(New Byte(15) {})
            w.Write(data.ToArray())
            w.Write(New Byte((4 - data.Length Mod 4) Mod 4 - 1) {})
        End Using
        Return 0
    End Function
End Module
