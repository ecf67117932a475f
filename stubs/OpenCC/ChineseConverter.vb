' Stand-in for StrConv(…, VbStrConv.TraditionalChinese / SimplifiedChinese), which throws
' PlatformNotSupportedException under Mono: it hands the text on to Debian's OpenCC library
' (libopencc1.1, configurations s2t.json and t2s.json).
Imports System.Runtime.InteropServices

Namespace Global.MicoLibrary
    Friend Module ChineseConverter
        Private Const LibName As String = "libopencc.so.1.1"
        <DllImport(LibName)> Private Function opencc_open(config As String) As IntPtr
        End Function
        <DllImport(LibName)> Private Function opencc_convert_utf8(od As IntPtr, input As Byte(), length As UIntPtr) As IntPtr
        End Function
        <DllImport(LibName)> Private Sub opencc_convert_utf8_free(str As IntPtr)
        End Sub

        Private ReadOnly converters As New Dictionary(Of Boolean, IntPtr)

        ''' <summary>Converts Simplified text to Traditional (blTraditional) or Traditional to Simplified.</summary>
        Public Function Convert(ByVal text As String, ByVal blTraditional As Boolean) As String
            If text = "" Then Return text
            SyncLock converters
                If Not converters.ContainsKey(blTraditional) Then converters(blTraditional) = opencc_open(If(blTraditional, "s2t.json", "t2s.json"))
                Dim bytes As Byte() = System.Text.Encoding.UTF8.GetBytes(text)
                Dim result As IntPtr = opencc_convert_utf8(converters(blTraditional), bytes, New UIntPtr(CUInt(bytes.Length)))
                Dim len As Integer = 0
                While Marshal.ReadByte(result, len) <> 0 : len += 1 : End While
                Dim buf(len - 1) As Byte
                Marshal.Copy(result, buf, 0, len)
                opencc_convert_utf8_free(result)
                Return System.Text.Encoding.UTF8.GetString(buf)
            End SyncLock
        End Function
    End Module
End Namespace
