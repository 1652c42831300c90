Option Compare Text

Imports System.Xml

''' <summary>
''' Reads and edits XML files through one shared XmlDocument that caches the last file loaded. Every
''' public method first calls XML_CheckFile, which resolves the path and file name, loads the file
''' only when it differs from the cached one and reports problems through XML_ErrorMessage. Node
''' arguments are XPath expressions evaluated against that document. Methods that change it save the
''' whole file at once, so edits made here reach the disk, while changes made to the file by other
''' code are not seen until a different file has been loaded in between.
''' </summary>
Module modXML

#Region "Me: Variables"

    ''' <summary>
    ''' The one document shared by all methods; it holds whichever file XML_CheckFile loaded last.
    ''' </summary>
    Private oXMLDoc As New XmlDocument
    Private oXMLReader As XmlReader
    Private oXMLWriter As XmlWriter
    ''' <summary>
    ''' Scratch node reused by the lookup methods; its value only means something within a single
    ''' call.
    ''' </summary>
    Private oNode As XmlNode

    ''' <summary>
    ''' With sXMLFilePath, the key of the cached document; being public, code that changes it forces
    ''' or suppresses the next reload.
    ''' </summary>
    Public sXMLFileName As String = ""
    Private sXMLFilePath As String = ""

#End Region

#Region "Me: Methods"

    ''' <summary>
    ''' True only when the file loads and the XPath matches; unlike the getters, a missing node
    ''' shows no message here.
    ''' </summary>
    Public Function XML_CheckNode(ByVal sPath As String, ByVal sFileName As String, ByVal sNode As String) As Boolean
        If XML_CheckFile(sPath, sFileName) Then
            If oXMLDoc.SelectSingleNode(sNode) Is Nothing Then
                Return False
            Else
                Return True
            End If
        Else
            Return False
        End If
    End Function

    Public Sub XML_RemoveNode(sPath As String, sFileName As String, ParentNode As String, ChildNode As String)
        If XML_CheckFile(sPath, sFileName) Then
            ' Only the first child matching the joined path is removed, then the file is saved.
            If oXMLDoc.SelectSingleNode($"{ParentNode}/{ChildNode}") IsNot Nothing Then
                oXMLDoc.SelectSingleNode(ParentNode).RemoveChild(oXMLDoc.SelectSingleNode($"{ParentNode}/{ChildNode}"))
                oXMLDoc.Save($"{sPath}\{sFileName}")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Starts at True, so a missing file or node also yields True; False comes only from an
    ''' existing node that lacks the attribute.
    ''' </summary>
    Public Function XML_CheckAttribute(ByVal Path As String, ByVal FileName As String, ByVal Node As String, ByVal AttributeName As String) As Boolean
        Dim result As Boolean = True
        If XML_CheckNode(Path, FileName, Node) Then
            If oXMLDoc.SelectSingleNode(Node).Attributes.Item(AttributeName) Is Nothing Then
                result = False
            End If
        End If
        Return result
    End Function

    ''' <summary>
    ''' Returns the element name of the child at the zero-based index, which must be below the
    ''' node's child count.
    ''' </summary>
    Public Function XML_GetNode(ByVal sPath As String, ByVal sFileName As String, ByVal sNode As String, ByVal iSubNodeIndex As Integer) As String
        If XML_CheckFile(sPath, sFileName) Then
            oNode = oXMLDoc.SelectSingleNode(sNode)
            If oNode Is Nothing Then
                XML_ErrorMessage(3, sNode)
                Return ""
            Else
                Return oNode.ChildNodes.Item(iSubNodeIndex).Name
            End If
        Else
            Return ""
        End If
    End Function

    ''' <summary>
    ''' Without sParam returns the node's combined text; with it returns that attribute's value,
    ''' which must exist. Nothing means the file or node was missing. An empty VB string compares
    ''' equal to Nothing, so both checks of sParam test the same thing.
    ''' </summary>
    Public Function XML_GetNodeValue(ByVal sPath As String, ByVal sFileName As String, ByVal sNode As String, Optional ByVal sParam As String = "") As String
        If XML_CheckFile(sPath, sFileName) Then
            oNode = oXMLDoc.SelectSingleNode(sNode)
            If oNode Is Nothing Then
                XML_ErrorMessage(3, sNode)
                Return Nothing
            Else
                If sParam = Nothing Or sParam = "" Then                                 'Wert des Knotens zurückgeben
                    Return oNode.InnerText
                Else                                                                    'Wert des angegebenen Attributs zurückgeben
                    Return oNode.Attributes.GetNamedItem(sParam).Value
                End If
            End If
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Overwrites text or attribute and saves at once; the path and name used for saving were
    ''' normalized by XML_CheckFile through ByRef.
    ''' </summary>
    Public Function XML_SetNodeValue(ByVal sPath As String, ByVal sFileName As String, ByVal sNode As String, ByVal sValue As String, Optional ByVal sParam As String = "") As Boolean
        If XML_CheckFile(sPath, sFileName) Then
            oNode = oXMLDoc.SelectSingleNode(sNode)
            If oNode Is Nothing Then
                XML_ErrorMessage(3, sNode)
                Return False
            Else
                If sParam = Nothing Or sParam = "" Then                                 'Wert des Knotens überschreiben
                    oNode.InnerText = sValue
                    oXMLDoc.Save(sPath + "\" + sFileName)
                    Return True
                Else                                                                    'Wert des angegebenen Attributs überschreiben
                    oNode.Attributes.GetNamedItem(sParam).Value = sValue
                    oXMLDoc.Save(sPath + "\" + sFileName)
                    Return True
                End If
            End If
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Fills sAttributes with one row per attribute, column 0 the name and column 1 the value.
    ''' Example: &lt;item a="1" b="2"/&gt; gives {{"a","1"},{"b","2"}}. A node without attributes
    ''' sets it to Nothing and returns False.
    ''' </summary>
    Public Function XML_GetAttributes(ByVal sPath As String, ByVal sFileName As String, ByVal sNode As String, ByRef sAttributes As String(,)) As Boolean
        If XML_CheckFile(sPath, sFileName) Then
            oNode = oXMLDoc.SelectSingleNode(sNode)
            If oNode Is Nothing Then
                XML_ErrorMessage(3, sNode)
                Return False
            Else
                If oNode.Attributes.Count > 0 Then
                    ReDim sAttributes(oNode.Attributes.Count - 1, 1)
                    For i As Integer = 0 To oNode.Attributes.Count - 1
                        sAttributes(i, 0) = oNode.Attributes.Item(i).Name
                        sAttributes(i, 1) = oNode.Attributes.Item(i).Value
                    Next
                    Return True
                Else
                    sAttributes = Nothing
                    Return False
                End If
            End If
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Collects child names, or a named attribute of each child, joined with ";" and split again.
    ''' With a filter, only entries containing it are kept, case-sensitively, since Contains ignores
    ''' Option Compare Text.
    ''' </summary>
    Public Function XML_GetList(ByVal sPath As String, ByVal sFileName As String, ByVal sNode As String, Optional ByVal sParam As String = "", Optional ByVal sFilter As String = "") As String()
        Dim sOutput As String = ""
        Dim sTmp As String
        Dim sDelimiter As String = ";"

        If XML_CheckFile(sPath, sFileName) Then
            oNode = oXMLDoc.SelectSingleNode(sNode)
            If oNode Is Nothing Then
                XML_ErrorMessage(3, sNode)
                Return Nothing
            Else
                If oNode.HasChildNodes Then
                    For i As Integer = 0 To oNode.ChildNodes.Count - 1
                        If sParam = Nothing Or sParam = "" Then                             'Name der einzelnen Unterknoten
                            sTmp = oNode.ChildNodes.Item(i).Name
                        Else                                                                'Wert des angegebenen Attributs der einzelnen Unterknoten
                            sTmp = oNode.ChildNodes.Item(i).Attributes.GetNamedItem(sParam).Value
                        End If
                        ' The delimiter goes in only before an entry that will be kept and only
                        ' once something is collected. Example: children "Ab", "Bc", "Ab2" with
                        ' filter "Ab" build "Ab", skip "Bc", then "Ab;Ab2", which splits into two
                        ' items. If nothing matches, the result is one empty string, not Nothing.
                        If sOutput <> "" AndAlso (sFilter = Nothing OrElse sFilter = "" OrElse sTmp.Contains(sFilter)) Then
                            sOutput = sOutput + sDelimiter
                        End If
                        If sFilter = Nothing Or sFilter = "" Then                           'Filter ist nicht gesetzt
                            sOutput = sOutput + sTmp
                        ElseIf sTmp.Contains(sFilter) Then                                  'Eintrag entspricht dem Filter, also aufnehmen
                            sOutput = sOutput + sTmp
                        End If
                    Next
                    Return sOutput.Split(CChar(sDelimiter))
                Else
                    Return Nothing
                End If
            End If
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Normalizes the caller's path and name in place through ByRef and makes sure oXMLDoc holds
    ''' that file. An empty path means the startup folder; a leading "..\" is replaced by it, e.g.
    ''' "..\data" becomes startup path + "\data", since Substring(2) keeps the backslash.
    ''' </summary>
    Private Function XML_CheckFile(ByRef sPath As String, ByRef sFileName As String) As Boolean
        If sPath = "" Or sPath = Nothing Then
            sPath = Application.StartupPath
        Else
            If sPath.StartsWith("..\") Then
                sPath = Application.StartupPath + sPath.Substring(2, sPath.Length - 2)  'Relative Adresse von Verzeichnis auflösen
            End If
            If Not IO.Directory.Exists(sPath) Then
                XML_ErrorMessage(0, sPath)                                              'Exit Function wenn Verzeichnis nicht existiert
                Return False
            End If
        End If
        ' Appends ".xml" when missing, so "settings" and "settings.xml" hit the same cache entry.
        If Not sFileName.EndsWith(".xml") Then sFileName = sFileName & ".xml"           'Wenn gewünscht XML-Dateiendung ergänzen
        ' A cached file returns at once without touching the disk.
        If sXMLFileName = sFileName AndAlso sXMLFilePath = sPath Then                   'Datei ist bereits geladen
            Return True
        Else
            If Not IO.File.Exists(sPath & "\" & sFileName) Then                         'Exit Function wenn Datei nicht vorhanden ist
                XML_ErrorMessage(1, sPath & "\" & sFileName)
                Return False
            End If
        End If
        oXMLReader = XmlReader.Create(sPath & "\" & sFileName)
        Try
            ' Any load failure leaves the cache key unchanged and reports code 2.
            oXMLDoc.Load(oXMLReader)                                                    'XML-Datei laden
        Catch ex As Exception                                                           'Fehler in XML-Datei
            XML_ErrorMessage(2, sFileName)
            Return False
        Finally
            ' Closes the reader in every case so the file is not left open.
            oXMLReader.Close()
        End Try
        sXMLFileName = sFileName                                                        'Dateiname merken
        sXMLFilePath = sPath
        Return True
    End Function

    ''' <summary>
    ''' Codes: 0 missing folder, 1 missing file, 2 unreadable content, 3 XPath without match.
    ''' Example: code 3 with "root/x" shows "Node not found [ root/x ]!" in a modal box.
    ''' </summary>
    Private Sub XML_ErrorMessage(ByVal IN_Err As Integer, ByVal arg As String)
        Dim sErrMsg As String = Nothing

        Select Case IN_Err                                                              'Fehlerwert entsprechende Meldung zuweisen
            Case 0
                sErrMsg = "Path unknown"
            Case 1
                sErrMsg = "File not found"
            Case 2
                sErrMsg = "No valid file content"
            Case 3
                sErrMsg = "Node not found"
            Case Else
                sErrMsg = "Unknown error"
        End Select

        If arg <> "" Then
            sErrMsg = sErrMsg & " [ " & arg & " ]!"
        Else
            sErrMsg = sErrMsg & "!"
        End If

        MsgBox("System message: The following error occured (XML-Modul):" & vbLf & vbLf & sErrMsg, MsgBoxStyle.Critical, Nothing)
    End Sub

#End Region

End Module
