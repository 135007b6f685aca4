' STAND-IN for the maker's aez library (aez.dll), which cannot be had. It keeps the registration
' in its data file, gives this computer's identifier, a one-way transform of its own and a check
' of a program file. Its transform is not the maker's, so the program's integrity check fails.
Imports System.IO
Imports System.Security.Cryptography
Imports System.Text

Public Class aez

    Public fDebug As String
    ''' <summary>Data file of the registration.</summary>
    Public F As String
    Public Pos As String
    ''' <summary>File that bCS checks.</summary>
    Public FX As String
    ' Registration to store: key, computer identifier, time.
    Public R1 As String
    Public CI1 As String
    Public Time1 As String
    ' Registration read back: 1 when F holds one (0 when not), and its computer identifier.
    Public R2 As Integer
    Public CI2 As String

    Public Sub Prendi()
        R2 = 0
        CI2 = String.Empty
        If String.IsNullOrEmpty(F) OrElse Not File.Exists(F) Then Exit Sub
        Dim sLines() As String = File.ReadAllLines(F)
        If sLines.Length >= 2 AndAlso sLines(0) <> String.Empty Then
            R2 = 1
            CI2 = sLines(1)
        End If
    End Sub

    Public Sub Metti()
        File.WriteAllLines(F, New String() {R1, CI1, Time1})
    End Sub

    Public Function getHash_Id() As String
        Dim sId As String = Environment.MachineName & "|" & Environment.OSVersion.Platform.ToString & "|" & Environment.ProcessorCount
        Using sha As New SHA1Managed
            Dim h As String = BitConverter.ToString(sha.ComputeHash(Encoding.UTF8.GetBytes(sId))).Replace("-", String.Empty)
            Return h.Substring(0, 4) & "-" & h.Substring(4, 4) & "-" & h.Substring(8, 4) & "-" & h.Substring(12, 4)
        End Using
    End Function

    Public Function Buio(ByVal s As String) As String
        Using sha As New SHA256Managed
            Return Convert.ToBase64String(sha.ComputeHash(Encoding.UTF8.GetBytes("aez-stand-in|" & s)))
        End Using
    End Function

    ''' <summary>
    ''' True when the file named by FX is unfit: missing, unreadable or not a program file.
    ''' </summary>
    Public Function bCS() As Boolean
        Try
            Dim b(1) As Byte
            Using fs As FileStream = File.OpenRead(FX)
                If fs.Read(b, 0, 2) < 2 Then Return True
            End Using
            Return Not (b(0) = AscW("M"c) AndAlso b(1) = AscW("Z"c))
        Catch ex As Exception
            Return True
        End Try
    End Function

End Class
