' Stand-in for the Arduino and its firmware, which are not here: a console program that reads the
' messages arriving on standard input, separated by "|", and answers on standard output as frmMain
' expects. socat joins it to a pseudo-terminal linked under the port's name, such as COM9.
Imports System.IO
Imports System.Text

Module Arduino
    Sub Main()
        Dim input As Stream = Console.OpenStandardInput()
        Dim output As Stream = Console.OpenStandardOutput()
        Dim message As New StringBuilder()
        Dim b As Integer = input.ReadByte()
        While b <> -1
            If b = AscW("|"c) Then
                Dim reply As Byte() = Encoding.ASCII.GetBytes(Answer(message.ToString()) & "|")
                output.Write(reply, 0, reply.Length)
                output.Flush()
                message.Clear()
            Else
                message.Append(ChrW(b))
            End If
            b = input.ReadByte()
        End While
    End Sub

    ' H_SH and PING are echoed, an axis command "P;v", "R;v", "Y;v" or "T;v" comes back unchanged
    ' as its acknowledgement, and anything else is refused.
    Function Answer(message As String) As String
        Select Case message.Split(";"c)(0)
            Case "H_SH", "PING", "P", "R", "Y", "T"
                Return message
            Case Else
                Return "BAD;" & message
        End Select
    End Function
End Module
