Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions

''' <summary>
''' Builds the page's string resource: the static markup and script that the generated page class
''' writes by offset and size. The source holds one section a block, each under a line
''' "#block OFFSET SIZE" (the line break before the next one is not part of it); a section is filled with spaces to its size, at the mark "@pad@" where it
''' has one (a block that ends inside a script string), else at its end. The offsets must follow
''' each other from 0. The result goes into a Win32 .res file as resource type 101, name 101.
''' </summary>
Module PageResource

    Function Main(args() As String) As Integer
        Dim resource As New StringBuilder()
        Dim header As Match = Nothing
        Dim body As New StringBuilder()
        For Each line As String In File.ReadAllLines(args(0)).Append("#block end")
            Dim found As Match = Regex.Match(line, "^#block (\d+ \d+|end)$")
            If Not found.Success Then
                body.Append(line).Append(vbLf)
                Continue For
            End If
            If header IsNot Nothing Then
                Dim offset As Integer = CInt(header.Groups(1).Value.Split(" "c)(0))
                Dim size As Integer = CInt(header.Groups(1).Value.Split(" "c)(1))
                Dim text As String = body.ToString().Substring(0, Math.Max(body.Length - 1, 0))
                If Not text.Contains("@pad@") Then text &= "@pad@"
                Dim padding As Integer = size - (text.Length - "@pad@".Length)
                If offset <> resource.Length Then Return Fail($"block {offset}: the blocks before it end at {resource.Length}")
                If padding < 0 Then Return Fail($"block {offset}: {-padding} characters past its size {size}")
                If text.Any(Function(c) AscW(c) > 127) Then Return Fail($"block {offset}: not ASCII")
                resource.Append(text.Replace("@pad@", New String(" "c, padding)))
            End If
            header = found
            body.Clear()
        Next
        Dim data As Byte() = Encoding.ASCII.GetBytes(resource.ToString())
        Using output As New BinaryWriter(File.Create(args(1)))
            WriteEntry(output, 0, 0, {})
            WriteEntry(output, 101, 101, data)
        End Using
        Return 0
    End Function

    ''' <summary>One resource entry: its 32-byte header (numeric type and name), the data, padded to 4 bytes.</summary>
    Private Sub WriteEntry(output As BinaryWriter, type As UShort, name As UShort, data As Byte())
        output.Write(data.Length)
        output.Write(32)
        output.Write(&HFFFFUS) : output.Write(type)
        output.Write(&HFFFFUS) : output.Write(name)
        output.Write(0)
        output.Write(If(data.Length = 0, 0US, &H30US))
        output.Write(0US)
        output.Write(0)
        output.Write(0)
        output.Write(data)
        output.Write(New Byte((4 - data.Length Mod 4) Mod 4 - 1) {})
    End Sub

    Private Function Fail(message As String) As Integer
        Console.Error.WriteLine("PageResource: " & message)
        Return 1
    End Function

End Module
