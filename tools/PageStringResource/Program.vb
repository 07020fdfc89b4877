Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions

''' <summary>
''' Turns src/ASP/folder.aspx.strings.txt into the Win32 resource file that App.vbproj embeds with
''' Win32Resource: one resource of type 0xEBB, id 101, which the compiled page reads with
''' ReadStringResource and WriteUTF8ResourceString(offset, size).
''' Usage: PageStringResource source.txt output.res
''' </summary>
Module Program

    Function Main(args As String()) As Integer
        ' Chunks follow "@@ chunk N: offset+size @@" lines (the newline before such a line is not
        ' part of the text). Each is padded with spaces to its size where "@@pad@@" stands, or at
        ' its end, so that the offsets in ASP/folder.aspx.vb stay right.
        Dim source As String = File.ReadAllText(args(0)).Replace(vbCrLf, vbLf)
        If source.EndsWith(vbLf) Then source = source.Remove(source.Length - 1)
        Dim parts As String() = Regex.Split(source, "\n@@ chunk \d+: \d+\+(\d+) @@\n")
        Dim data As New MemoryStream()
        For i As Integer = 1 To parts.Length - 1 Step 2
            Dim size As Integer = CInt(parts(i))
            Dim text As String = parts(i + 1)
            If Not text.Contains("@@pad@@") Then text &= "@@pad@@"
            Dim padding As Integer = size - Encoding.UTF8.GetByteCount(text.Replace("@@pad@@", ""))
            If padding < 0 Then
                Console.Error.WriteLine(args(0) & ": error: chunk " & ((i + 1) \ 2) & " is " & (-padding) & " bytes longer than " & size)
                Return 1
            End If
            Dim bytes As Byte() = Encoding.UTF8.GetBytes(text.Replace("@@pad@@", New String(" "c, padding)))
            data.Write(bytes, 0, bytes.Length)
        Next

        ' A .res file: an empty 32-byte entry, then the entry header (DataSize, HeaderSize,
        ' TYPE = 0xFFFF + 0x0EBB, NAME = 0xFFFF + 101, DataVersion, MemoryFlags, LanguageId,
        ' Version, Characteristics) and the data, padded to a DWORD boundary.
        Using w As New BinaryWriter(File.Create(args(1)))
            w.Write(New Byte() {0, 0, 0, 0, 32, 0, 0, 0, &HFF, &HFF, 0, 0, &HFF, &HFF, 0, 0})
            w.Write(New Byte(15) {})
            w.Write(CInt(data.Length))
            w.Write(32)
            w.Write(New Byte() {&HFF, &HFF, &HBB, &HE, &HFF, &HFF, 101, 0})
            w.Write(0)
            w.Write(CShort(&H30))
            w.Write(CShort(0))
            w.Write(0)
            w.Write(0)
            data.WriteTo(w.BaseStream)
            w.Write(New Byte(CInt((4 - data.Length Mod 4) Mod 4) - 1) {})
        End Using
        Return 0
    End Function

End Module
