' Build step: writes the page's compiled string resource, the bytes of edit.aspx.head.txt, as a .res file holding
' one unmanaged resource named 101 (type 0xEBB), the form Mono's ReadStringResource reads from App.dll.
Module StringResource
    Sub Main(ByVal args As String())
        Dim data As Byte() = System.IO.File.ReadAllBytes(args(0))
        Using w As New System.IO.BinaryWriter(System.IO.File.Create(args(1)))
            ' An empty first entry, as every .res file starts with.
            w.Write(0) : w.Write(32) : w.Write(&HFFFF) : w.Write(&HFFFF) : w.Write(0L) : w.Write(0L)
            ' DataSize, HeaderSize, type 0xEBB, name 101, DataVersion, MemoryFlags, LanguageId, Version, Characteristics.
            w.Write(data.Length) : w.Write(32) : w.Write(&HEBBFFFF) : w.Write(&H65FFFF) : w.Write(0) : w.Write(&H30) : w.Write(0L)
            w.Write(data)
        End Using
    End Sub
End Module
