' Saves and restores a module's network settings as an indented UTF-8 XML file. SaveFile writes a
' fixed header (model list, file type, version 1.0 and the module's version) and a Network element
' holding the two PAN ID halves and the channel, all taken from the IMduable passed to the
' constructor. OpenFile does the reverse: LoadFileXML parses the file into xmlDoc, and
' IsAvaliableTag and ReadTag query it. Once the header checks pass, the three network values are
' assigned back into that same IMduable through its setters.
Option Explicit On

Imports System.Xml
Imports System.IO
Imports System.Globalization

Public Class clsNetworkCfgFile

    ''' <summary>
    ''' Set by SaveFile and used by AddXmlNode, so AddXmlNode works only while SaveFile has the
    ''' writer open.
    ''' </summary>
    Private xtw1 As XmlTextWriter = Nothing
    ''' <summary>
    ''' Filled by LoadFileXML; IsAvaliableTag and ReadTag assume it has already been loaded.
    ''' </summary>
    Private xmlDoc As XmlDocument = Nothing
    Private m_mduCoo As IMduable

    Private Sub AddXmlNode(ByVal strElement As String, ByVal strText As String)
        xtw1.WriteStartElement(strElement)
        xtw1.WriteString(strText)
        xtw1.WriteEndElement()
    End Sub

    Sub New(ByRef mduCoo As IMduable)
        m_mduCoo = mduCoo
    End Sub

    Public Function SaveFile(ByVal Path As String) As Boolean
        Try
            xtw1 = New XmlTextWriter(Path, System.Text.Encoding.UTF8)
            With xtw1
                Try
                    .Formatting = Formatting.Indented
                    .Indentation = 4
                    ' True writes standalone="yes" in the XML declaration.
                    .WriteStartDocument(True)
                    .WriteStartElement("ZALDEDOR")

                    .WriteStartElement("HeaderFile")
                    AddXmlNode("Model", "RC35,RC36,RP29")
                    AddXmlNode("FileType", "NetworkXbeeConfig")
                    AddXmlNode("FileVersion", "1.0")
                    AddXmlNode("ModuleVersion", m_mduCoo.ModuleVer)
                    .WriteEndElement()

                    With m_mduCoo
                        xtw1.WriteStartElement("Network")
                        AddXmlNode("LowPanID", .LowPanID.ToString)
                        AddXmlNode("HighPanID", .HiPanID.ToString)
                        AddXmlNode("Channel", .ScanCh.ToString)
                        xtw1.WriteEndElement()
                    End With

                    xtw1.WriteEndElement()
                    ' The Finally block still closes the writer after this Return and on the inner
                    ' catch path. The outer catch handles a writer that could not be created, e.g.
                    ' for an unusable path.
                    Return True
                Catch ex As Exception
                    Return False
                Finally
                    xtw1.Close()
                End Try
            End With
        Catch ex As Exception
            Return False
        End Try
    End Function

    Private Function LoadFileXML(ByVal filename As String) As Boolean
        Try
            Const NotFound As String = "The file '{0}' was not found."
            If Not My.Computer.FileSystem.FileExists(filename) Then
                MessageBox.Show(String.Format(NotFound, filename), "Error - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If
            xmlDoc = New XmlDocument
            ' With no resolver, Load does not fetch external DTDs or entities that the file refers
            ' to.
            xmlDoc.XmlResolver = Nothing
            xmlDoc.Load(filename)

            Return True
        Catch ex As XmlException
            Dim mes As String = "Invalid XML File: " + filename
            MessageBox.Show(mes, "Warning - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            frmMain.ShowTssl(mes)
            Return False
        Catch ex As Exception
            Dim mes As String = "Error! Func LoadFileXML: " + ControlChars.CrLf + "Filename: " + filename + ControlChars.CrLf + ex.Message()
            MessageBox.Show(mes)
            frmMain.ShowTssl(mes)
            Return False
        End Try
    End Function

    Private Function IsAvaliableTag(ByVal strTag As String) As Boolean
        ' The // prefix finds the first element with that name anywhere in the document, not only
        ' at the root.
        Dim xmlNodes As XmlNode = xmlDoc.SelectSingleNode("//" + strTag)
        If (Not xmlNodes Is Nothing) And (TypeOf (xmlNodes) Is XmlElement) Then  'Nothing error at empty
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Finds the first tag anywhere, then walks each later tag as a child of the previous match and
    ''' returns the last one's inner text, trimmed of the newline that WriteLine adds. E.g. for
    ''' (root, "Network", "Channel"), i=1 moves to Network and i=2 equals UBound 2, so Channel's
    ''' text is written. A missing child returns Nothing, a missing first tag returns "", and a
    ''' single tag always returns "".
    ''' </summary>
    Private Function ReadTag(ByVal ParamArray strTags() As String) As String 'Note : Optional param  need to array type 
        Dim strWrite As New StringWriter
        Dim xmlNodes As XmlNode = xmlDoc.SelectSingleNode("//" + strTags(0))
        If (Not xmlNodes Is Nothing) And (TypeOf (xmlNodes) Is XmlElement) Then  'Nothing error at empty
            Dim i As UInt32 = 0
            For Each strTag As String In strTags
                If i > 0 Then
                    Dim text As XmlNode = xmlNodes.SelectSingleNode(strTags(i))
                    If (Not text Is Nothing) And (TypeOf (text) Is XmlElement) Then  'Nothing error at empty
                        If i = UBound(strTags, 1) Then
                            strWrite.WriteLine(text.InnerText)
                        Else
                            xmlNodes = text
                        End If
                    Else
                        strWrite.Close()
                        Return Nothing
                    End If
                End If
                i += 1
            Next
        End If
        strWrite.Close()
        Return strWrite.ToString.Trim
    End Function

    ''' <summary>
    ''' Changes the caller's array in place and returns that same array, so each edit carries into
    ''' the next ReadTag call on strArr.
    ''' </summary>
    Private Function EditArr(ByRef arrEdit() As String, ByVal EditIndex As Integer, ByVal strEdit As String) As String()
        arrEdit(EditIndex) = strEdit
        Return arrEdit
    End Function

    Public Function OpenFile(ByVal FileName As String) As Boolean
        Try
            If Not LoadFileXML(FileName) Then Return False

            If Not IsAvaliableTag("ZALDEDOR") Then
                MessageBox.Show("This file isn't Zaldedor File.", "Warning - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                frmMain.ShowTssl("This file isn't Zaldedor File.")
                Return False
            End If

            Dim strRead As String = "" 'ReadTag Temp

            'Check Header File
            strRead = ReadTag("ZALDEDOR", "HeaderFile", "Model")
            If "RC35,RC36,RP29" <> strRead Then
                MessageBox.Show("This file isn't compatible with RC35,RC36,RP29.", "Warning - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If
            strRead = ReadTag("ZALDEDOR", "HeaderFile", "FileType")
            If strRead <> "NetworkXbeeConfig" Then
                MessageBox.Show("This file isn't FileConfig.", "Warning - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If
            strRead = ReadTag("ZALDEDOR", "HeaderFile", "FileVersion")
            ' Parsed with the invariant culture so "1.0" reads as 1 in any locale. A missing tag
            ' makes Parse throw, and OpenFile then returns False with no message.
            Dim fileVer As Double = Double.Parse(strRead, CultureInfo.InvariantCulture)
            If fileVer <> 1 Then
                MessageBox.Show("This program isn't support File version " & fileVer.ToString() & ".", "Warning - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If

            'Check Network Config
            Dim strArr() As String = {"ZALDEDOR", "Network", "LowPanID"}
            With m_mduCoo
                ' Values go through the IMduable setters, so their range checks and message boxes
                ' apply. LowPanID relies on implicit string conversion, while the other two are
                ' parsed explicitly. If a later value fails, the earlier ones are already
                ' assigned.
                .LowPanID = ReadTag(strArr)
                .HiPanID = UShort.Parse(ReadTag(EditArr(strArr, 2, "HighPanID")))
                .ScanCh = Byte.Parse(ReadTag(EditArr(strArr, 2, "Channel")))
            End With
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

End Class
