' Saves and restores program settings in an XML file named Initial.xml in the application folder.
' SaveFile writes a ZALDEDOR root with HeaderFile metadata and a Connection port, emitting each
' leaf through AddXmlNode on the shared writer xtw1. OpenFile loads the file into xmlDoc through
' LoadFileXML, confirms the root, Model, FileType and FileVersion with IsAvaliableTag and ReadTag,
' and only then copies RunningMode and CommPort back into frmMain. The literal values SaveFile
' writes are the same ones OpenFile demands, so a file saved here passes its own checks.
Imports System.Xml
Imports System.Text
Imports System.IO
Public Class clsInitialFile
    ''' <summary>
    ''' Set only inside SaveFile, so AddXmlNode can be called only between the writer's creation
    ''' there and its Close.
    ''' </summary>
    Dim xtw1 As XmlTextWriter = Nothing
    ''' <summary>
    ''' Filled by LoadFileXML; IsAvaliableTag and ReadTag query it, so they need a successful load
    ''' first.
    ''' </summary>
    Dim xmlDoc As XmlDocument = Nothing
    ''' <summary>
    ''' Holds only the file name; SaveFile and OpenFile join it to frmMain.GetAppPath with a
    ''' backslash.
    ''' </summary>
    Dim InitialFileName As String = "Initial.xml"

    ''' <summary>
    ''' Writes one complete element inside whatever element is open, e.g.
    ''' AddXmlNode("FileVersion","1.0") gives &lt;FileVersion&gt;1.0&lt;/FileVersion&gt;.
    ''' </summary>
    Private Sub AddXmlNode(ByVal strElement As String, ByVal strText As String)
        'Write Element following element
        xtw1.WriteStartElement(strElement)      'Write the element name
        xtw1.WriteString(strText)               'Write text
        xtw1.WriteEndElement()
    End Sub

    '開啟XML檔案
    Private Function LoadFileXML(ByVal filename As String) As Boolean
        ' A missing file gives an error box, malformed XML gives a warning plus status-strip text,
        ' and any other failure shows its message; each of these cases returns False.
        Try
            Const ERR_MSG1 As String = "The file '{0}' was not found."
            '   確定檔案存在
            If My.Computer.FileSystem.FileExists(filename) = False Then
                MessageBox.Show(String.Format(ERR_MSG1, filename), "Error - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If
            ' The previous document is replaced only once the file is known to exist.
            xmlDoc = New XmlDocument
            xmlDoc.Load(filename)
            Return True
        Catch ex As XmlException
            Dim tmpErr As String = "Invalid XML File: " & filename
            MessageBox.Show(tmpErr, "Warning - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            frmMain.ShowTssl(tmpErr)
            Return False
        Catch ex As Exception
            Dim tmpErr As String = "Error! Func LoadFileXML: " & vbCrLf & "Filename: " & filename & vbCrLf & ex.Message
            MessageBox.Show(tmpErr)
            frmMain.ShowTssl(tmpErr)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' True when an element with that name exists anywhere in xmlDoc.
    ''' </summary>
    Private Function IsAvaliableTag(ByVal strTag As String) As Boolean
        ' Because of "//", ZALDEDOR is found even when it is not the root element.
        Dim xn As XmlNode = xmlDoc.SelectSingleNode("//" & strTag)
        If xn IsNot Nothing And TypeOf xn Is XmlElement Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Finds the first tag anywhere, then each later tag as a direct child of the one before. It
    ''' returns Nothing when a later tag is missing, and an empty string when the first tag is
    ''' missing or only one tag is given.
    ''' </summary>
    Private Function ReadTag(ByVal ParamArray strTags() As String) As String
        Dim tmpSR As New StringWriter
        Dim xn As XmlNode = xmlDoc.SelectSingleNode("//" & strTags(0))
        '若存在該節點才做後續處理
        If xn IsNot Nothing And TypeOf xn Is XmlElement Then
            ' Counts alongside strA so that strTags(i) is the tag of the current pass and index 0
            ' is skipped.
            Dim i As UInt32 = 0
            For Each strA In strTags
                If i > 0 Then
                    '找存在於節點下的指定子節點
                    Dim xn1 As XmlNode = xn.SelectSingleNode(strTags(i))
                    If xn1 IsNot Nothing And TypeOf xn1 Is XmlElement Then
                        If i = UBound(strTags) Then
                            ' Only the last tag's text is written. WriteLine adds a line break
                            ' that the Trim below removes, so
                            ' ReadTag("ZALDEDOR","HeaderFile","Model") gives just the Model text.
                            tmpSR.WriteLine(xn1.InnerText)
                        Else
                            xn = xn1
                        End If
                    Else
                        tmpSR.Close()
                        Return Nothing
                    End If
                End If
                i += 1
            Next
        End If
        tmpSR.Close()
        Return tmpSR.ToString.Trim
    End Function
    ''' <summary>
    ''' Stores strEdit in the caller's array and hands back that same array.
    ''' </summary>
    Private Function EditArr(ByRef arrEdit() As String, ByVal EditIndex As Integer, ByVal strEdit As String) As String()
        arrEdit(EditIndex) = strEdit
        Return arrEdit
    End Function
    Public Function SaveFile() As Boolean
        Dim Filename As String = frmMain.GetAppPath & "\" & InitialFileName

        Try
            ' A writer opened on a path creates the file or overwrites an existing one.
            xtw1 = New XmlTextWriter(Filename, Encoding.UTF8)            'Open the file
            Try
                xtw1.Formatting = Formatting.Indented                  'Writes tags to new lines and indents
                xtw1.Indentation = 4                                   'Indentation width
                ' True adds standalone="yes" to the declaration.
                xtw1.WriteStartDocument(True)                          'Write XML declaration
                xtw1.WriteStartElement("ZALDEDOR")                        'Write the root element.
                xtw1.WriteStartElement("HeaderFile")                   'Start a child element
                AddXmlNode("Program", frmMain.ProgramName)
                ' Must match character for character the list OpenFile compares against.
                AddXmlNode("Model", "RC35,RC36,RP29")
                AddXmlNode("FileType", "InitialFile")
                AddXmlNode("FileVersion", "1.0")
                AddXmlNode("ModuleVersion", "1.1")
                AddXmlNode("ProgramVersion", "2.0")
                AddXmlNode("RunningMode", frmMain.RunningMode)
                ' Ends HeaderFile so that Connection becomes its sibling under the root.
                xtw1.WriteEndElement()
                xtw1.WriteStartElement("Connection")
                AddXmlNode("CommPort", frmMain.tspCmbComm.Text)
                xtw1.WriteEndElement()
                Return True
            Catch ex As Exception
                Return False
            Finally
                ' Close also writes the end tag of ZALDEDOR, which is never ended explicitly. If
                ' Close throws after Return True, the outer Catch turns the result into False.
                xtw1.Close()
            End Try
        Catch ex As Exception
            Return False
        End Try
    End Function
    Public Function OpenFile() As Boolean
        Try
            Dim Filename As String = frmMain.GetAppPath & "\" & InitialFileName
            '載入檔案到xmlDoc
            If LoadFileXML(Filename) = False Then Return False
            '判斷是否為正確的Profile
            If IsAvaliableTag("ZALDEDOR") = False Then
                MessageBox.Show("This file isn't Zaldedor File.", "Warning - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                frmMain.ShowTssl("This file isn't Zaldedor File.")
                Return False
            End If
            '***************************************************************************
            Dim str1 As String = ""
            '檢查Model是否符合
            str1 = ReadTag("ZALDEDOR", "HeaderFile", "Model")
            ' The whole comma list is compared exactly, so a change in order or spacing fails. A
            ' Nothing from ReadTag compares as an empty string here and so also fails.
            If "RC35,RC36,RP29" <> str1 Then
                MessageBox.Show("This file isn't compatible with RC35,RC36,RP29.", "Warning - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If
            '檢查是否為Initial File
            str1 = ReadTag("ZALDEDOR", "HeaderFile", "FileType")
            If str1 <> "InitialFile" Then
                MessageBox.Show("This file isn't Initial File.", "Warning - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If
            '檢查檔案版本(用以判斷資料結構的相容性)
            str1 = ReadTag("ZALDEDOR", "HeaderFile", "FileVersion")
            ' The invariant culture reads "1.0" as 1 under any locale. A missing or non-numeric
            ' value throws, and the outer Catch returns False without a message.
            Dim dbl1 As Double = Double.Parse(str1, Globalization.CultureInfo.InvariantCulture)
            If dbl1 <> 1 Then
                MessageBox.Show("This program isn't support File version " & dbl1.ToString & ".", "Warning - " & frmMain.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If
            '********讀取Xml檔案並顯示於畫面********
            frmMain.RunningMode = ReadTag("ZALDEDOR", "HeaderFile", "RunningMode")
            Dim arr1() As String = {"ZALDEDOR", "Connection", "CommPort"}
            ' The array fills ReadTag's ParamArray directly, just like the separate arguments used
            ' above.
            frmMain.tspCmbComm.Text = ReadTag(arr1)

            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

End Class
