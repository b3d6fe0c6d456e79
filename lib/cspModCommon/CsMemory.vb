Imports System.IO
Imports System.IO.MemoryMappedFiles
Imports System.Text

Namespace cspModCommon
    ''' <summary>
    ''' Numbered slots that pass text between processes. Each slot is a file in the temp folder mapped
    ''' into memory (named maps are not shared across processes under Mono). UTF-8, zero padded.
    ''' </summary>
    Public Class CsMemory
        Private Const Capacity As Integer = 1024

        Private Shared Function OpenSlot(n As Integer) As MemoryMappedFile
            Dim fs As New FileStream(Path.Combine(Path.GetTempPath(), "CsMemory_" & n & ".map"), FileMode.OpenOrCreate, FileAccess.ReadWrite, FileShare.ReadWrite Or FileShare.Delete)
            If fs.Length < Capacity Then fs.SetLength(Capacity)
            Return MemoryMappedFile.CreateFromFile(fs, Nothing, Capacity, MemoryMappedFileAccess.ReadWrite, Nothing, HandleInheritability.None, False)
        End Function

        Public Shared Function GetMappedFile(n As Integer) As String
            Dim buf(Capacity - 1) As Byte
            Using mmf = OpenSlot(n), acc = mmf.CreateViewAccessor(0, Capacity)
                acc.ReadArray(0, buf, 0, Capacity)
            End Using
            Dim len = Array.IndexOf(buf, CByte(0))
            Return Encoding.UTF8.GetString(buf, 0, If(len < 0, Capacity, len))
        End Function

        Public Shared Sub SetMappedFile(n As Integer, text As String)
            Dim buf(Capacity - 1) As Byte
            Dim b = Encoding.UTF8.GetBytes(If(text, ""))
            Array.Copy(b, buf, Math.Min(b.Length, Capacity - 1))
            Using mmf = OpenSlot(n), acc = mmf.CreateViewAccessor(0, Capacity)
                acc.WriteArray(0, buf, 0, Capacity)
            End Using
        End Sub
    End Class
End Namespace
