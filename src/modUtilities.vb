Imports System.IO
Imports System.Net
Imports System.Xml

Module modUtilities

    Public Sub IssueErrorMessage(ByVal sMsg As String)
        'description  : shows an error message box with the program's caption
        'arguments    : string sMsg : text of the message
        MessageBox.Show(sMsg, sMsgCaption, MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Sub

    ''' <summary>
    ''' KeyPress filter of the numeric boxes: digits and backspace always pass, the minus sign, the
    ''' decimal point and the exponent letter only where the caller allows them. Any other key
    ''' becomes 0, which the callers mark as handled.
    ''' </summary>
    Public Sub AccettaSoloNumeri(ByRef KeyAscii As Short, ByVal tBox As TextBox, ByVal bNegative As Boolean, ByVal bDecimal As Boolean, ByVal bExponent As Boolean)
        Dim c As Char = ChrW(KeyAscii)
        If Char.IsDigit(c) OrElse KeyAscii = 8 Then Exit Sub
        If bNegative AndAlso c = "-"c Then Exit Sub
        If bDecimal AndAlso c = "."c Then Exit Sub
        If bExponent AndAlso (c = "E"c OrElse c = "e"c) Then Exit Sub
        KeyAscii = 0
    End Sub

    Public Sub GoToURL(ByVal sURL As String)
        'description  : opens the address in the default browser
        If WebSiteIsAvailable(sURL) Then
            Process.Start(sURL)
        Else
            MessageBox.Show("Unable to connect to the Zalronia site." & vbCrLf & "Are you connected to the Internet ?", "No Response", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    Public Sub OpenFile(ByVal sFile As String)
        'description  : opens the file with the system's default handler
        Try
            If Not File.Exists(sFile) Then
                IssueErrorMessage("File does not exist." & vbCrLf & sFile)
                Exit Sub
            End If
            Process.Start(sFile)
        Catch ex As Exception
            IssueErrorMessage("Error opening " & sFile & vbCrLf & ex.Message)
        End Try
    End Sub

    Public Function WebSiteIsAvailable(ByVal sURL As String) As Boolean
        'returns      : true if the site answers within a few seconds
        Try
            Dim req As HttpWebRequest = CType(WebRequest.Create(sURL), HttpWebRequest)
            req.Timeout = 5000
            req.Method = "HEAD"
            Using resp As WebResponse = req.GetResponse()
                Return True
            End Using
        Catch ex As Exception
            Return False
        End Try
    End Function

    Public Function GetSHA1(ByVal sFile As String) As String
        'returns      : SHA1 hash of the file's bytes, as hexadecimal text
        Using sha As New System.Security.Cryptography.SHA1Managed, fs As FileStream = File.OpenRead(sFile)
            Return BitConverter.ToString(sha.ComputeHash(fs)).Replace("-", String.Empty)
        End Using
    End Function

    Public Sub AddXmlDeclaration(ByVal xml_document As XmlDocument, ByVal sVersion As String, ByVal sEncoding As String, ByVal sStandalone As String)
        xml_document.AppendChild(xml_document.CreateXmlDeclaration(sVersion, sEncoding, sStandalone))
    End Sub

    ''' <summary>
    ''' Appends a newline and iIndent spaces as a whitespace node, so the saved file keeps its
    ''' layout.
    ''' </summary>
    Public Sub AddXmlNewLine(ByVal xml_document As XmlDocument, ByVal parent_node As XmlNode, ByVal iIndent As Integer)
        parent_node.AppendChild(xml_document.CreateWhitespace(vbCrLf & Space(iIndent)))
    End Sub

    Public Function AddXmlElement(ByVal xml_document As XmlDocument, ByVal parent_node As XmlNode, ByVal sName As String) As XmlElement
        Return CType(parent_node.AppendChild(xml_document.CreateElement(sName)), XmlElement)
    End Function

    Public Sub AddXmlAttribute(ByVal xml_document As XmlDocument, ByVal element As XmlElement, ByVal sName As String, ByVal sValue As String)
        Dim attr As XmlAttribute = xml_document.CreateAttribute(sName)
        attr.Value = sValue
        element.Attributes.Append(attr)
    End Sub

End Module
