Imports System.IO
Imports Microsoft.Build.Framework
Imports Microsoft.Build.Utilities

''' <summary>
''' Writes the Win32 .res file that carries the compiled page's string resource: the plain text
''' beside the page class as one resource of type 0xEBB, name 101, language 0, which is where
''' ReadStringResource looks for it.
''' </summary>
Public Class WriteStringResource
    Inherits Task

    <Required>
    Public Property TextFile As String
    <Required>
    Public Property ResFile As String
    <Required>
    Public Property Length As Integer

    Public Overrides Function Execute() As Boolean
        Dim text As Byte() = File.ReadAllBytes(TextFile)
        If text.Length <> Length Then
            Log.LogError("{0} is {1} bytes; the page class reads {2}.", TextFile, text.Length, Length)
            Return False
        End If
        Using output As New BinaryWriter(File.Create(ResFile))
            ' Every .res file opens with an empty entry.
            WriteEntry(output, 0, 0, New Byte() {})
            WriteEntry(output, &HEBB, 101, text)
        End Using
        Return True
    End Function

    Private Shared Sub WriteEntry(output As BinaryWriter, type As Integer, name As Integer, data As Byte())
        output.Write(data.Length)
        output.Write(32)
        output.Write(&HFFFFUS) : output.Write(CUShort(type))
        output.Write(&HFFFFUS) : output.Write(CUShort(name))
        output.Write(0)                                  ' data version
        output.Write(0US) : output.Write(0US)            ' memory flags, language
        output.Write(0) : output.Write(0)                ' version, characteristics
        output.Write(data)
        output.Write(New Byte((4 - data.Length Mod 4) Mod 4 - 1) {})
    End Sub
End Class
