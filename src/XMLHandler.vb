' Keeps one XmlDocument and uses it to save a ListView or TreeListView to an XML file, and to
' rebuild one from such a file. The Add methods find elements by tag name and, unless an ID
' attribute picks one, act on the last match. The save routines therefore fill in each element
' right after creating it. A saved file holds a Structure element with one Column per column and a
' Data element with the rows or nodes. The load routines read these back by XPath through
' GetValues and GetAttributes, after CreateDoc or LoadDoc has set up the shared document.
Imports System.Xml

Public Class XMLHandler
    Private m_XMLDoc As XmlDocument

    Public Sub New()
        m_XMLDoc = New XmlDocument
        m_XMLDoc.XmlResolver = Nothing
    End Sub

    Public Sub CreateDoc(ByVal RootNode As String)
        m_XMLDoc.CreateXmlDeclaration("1.0", "ASCII", "yes")
        Dim DocumentRoot As XmlNode
        DocumentRoot = m_XMLDoc.CreateElement(RootNode)
        ' The new element becomes the document element. An XmlDocument holds only one, so
        ' CreateDoc suits a fresh document.
        m_XMLDoc.AppendChild(DocumentRoot)
    End Sub

    Public Sub LoadDoc(ByVal Path As String)
        m_XMLDoc.Load(Path)
    End Sub

    ''' <summary>
    ''' Chooses the element to change. With IDName set, it takes the last element named NodeName
    ''' whose IDName attribute equals IDVal, because Exit For leaves only the inner loop and later
    ''' matches overwrite Target. With no match, or no IDName, it takes the last element named
    ''' NodeName.
    ''' </summary>
    Public Sub AddAttribute(ByVal NodeName As String, ByVal AttributeName As String, ByVal AttributeValue As String, Optional ByVal IDName As String = "", Optional ByVal IDVal As String = "")
        Dim matches As XmlNodeList
        matches = m_XMLDoc.GetElementsByTagName(NodeName)

        Dim myAttribute As XmlAttribute
        Dim parent As XmlNode
        Dim Target As XmlNode
        For Each parent In matches
            If IDName <> "" Then
                For Each myAttribute In parent.Attributes
                    If myAttribute.Name = IDName And myAttribute.Value = IDVal Then
                        Target = parent
                        Exit For
                    End If
                Next
            End If
        Next
        ' After a For Each, parent still holds the last element iterated, which is the last match
        ' in document order.
        If Target Is Nothing Then Target = parent

        myAttribute = m_XMLDoc.CreateAttribute(AttributeName)
        myAttribute.Value = AttributeValue
        Target.Attributes.Append(myAttribute)
    End Sub

    ''' <summary>
    ''' Picks its parent exactly as AddAttribute does, then appends a new element whose text is
    ''' ChildValue.
    ''' </summary>
    Public Sub AddChild(ByVal NodeName As String, ByVal ChildName As String, ByVal ChildValue As String, Optional ByVal IDName As String = "", Optional ByVal IDVal As String = "")
        Dim matches As XmlNodeList
        matches = m_XMLDoc.GetElementsByTagName(NodeName)

        Dim myNode As XmlNode
        Dim myAttribute As XmlAttribute
        Dim parent, TParent As XmlNode
        For Each parent In matches
            If IDName <> "" Then
                For Each myAttribute In parent.Attributes
                    If myAttribute.Name = IDName And myAttribute.Value = IDVal Then
                        TParent = parent
                        Exit For
                    End If
                Next
            End If
        Next
        If TParent Is Nothing Then TParent = parent

        myNode = m_XMLDoc.CreateElement(ChildName)
        myNode.InnerText = ChildValue
        TParent.AppendChild(myNode)

    End Sub

    Public Sub UpdateData(ByVal Parent As String, ByVal NodeName As String, ByVal Value As String, Optional ByVal IDName As String = "", Optional ByVal IDVal As String = "")
        Dim ts As XmlNode
        Dim myNode, node As XmlNode
        Dim myAttribute As XmlAttribute
        Dim matches As XmlNodeList
        matches = m_XMLDoc.GetElementsByTagName(NodeName)
        ' Only the document's top-level nodes are searched, so Parent must name the root element.
        For Each node In m_XMLDoc.ChildNodes
            If node.Name = Parent Then
                If IDName <> "" Then
                    For Each myAttribute In node.Attributes
                        If myAttribute.Name = IDName And myAttribute.Value = IDVal Then
                            ts = node
                            Exit For
                        End If
                    Next
                Else
                    ts = node
                End If
            End If
        Next
        If ts Is Nothing Then Exit Sub
        ' Only the first direct child named NodeName is set. Nothing changes when the parent or
        ' the child is not found.
        For Each myNode In ts.ChildNodes
            If myNode.Name = NodeName Then
                myNode.InnerText = Value
                Exit Sub
            End If
        Next
    End Sub


    ''' <summary>
    ''' Returns one entry per selected node, in document order; a missing attribute gives an empty
    ''' string, which keeps the list parallel to the nodes. With IDName set, only nodes whose IDName
    ''' attribute equals IDVal are included.
    ''' </summary>
    Public Function GetAttributes(ByVal NodePath As String, ByVal Attribute As String, Optional ByVal IDName As String = "", Optional ByVal IDVal As String = "") As Collections.ArrayList
        Dim rets As New Collections.ArrayList
        Dim Navigator As Xml.XPath.XPathNavigator = m_XMLDoc.CreateNavigator
        Dim n As Xml.XPath.XPathNodeIterator = Navigator.Select(NodePath)

        While n.MoveNext
            If IDName = "" Then
                rets.Add(n.Current.GetAttribute(Attribute, ""))
            Else
                If n.Current.GetAttribute(IDName, "") = IDVal Then
                    rets.Add(n.Current.GetAttribute(Attribute, ""))
                End If
            End If
        End While
        Return rets
    End Function

    ''' <summary>
    ''' An element's value is all of its descendant text joined together.
    ''' </summary>
    Public Function GetValues(ByVal NodePath As String) As Collections.ArrayList
        Dim rets As New Collections.ArrayList
        Dim Navigator As Xml.XPath.XPathNavigator = m_XMLDoc.CreateNavigator
        Dim n As Xml.XPath.XPathNodeIterator = Navigator.Select(NodePath)

        While n.MoveNext
            rets.Add(n.Current.Value)
        End While
        Return rets

    End Function

    Public Sub WriteDoc(ByVal Path As String)
        m_XMLDoc.Save(Path)
    End Sub

    Public Sub ListViewToXML(ByVal lstSource As ListView, ByVal WriteToPath As String)
        ' The root is named after the control without "lst", so a list named "lstResults" is saved
        ' under "Results".
        Dim Root As String = lstSource.Name.ToString.Replace("lst", "")
        Dim Col, y, Count As Int32

        CreateDoc(Root)
        AddChild(Root, "Structure", "")

        For Col = 0 To lstSource.Columns.Count - 1
            ' With no ID given, each call lands on the last Column, the one just added. That
            ' Column receives its header text, its width and its alignment as a number.
            AddChild("Structure", "Column", lstSource.Columns(Col).Text)
            AddAttribute("Column", "width", lstSource.Columns(Col).Width)
            AddAttribute("Column", "textalign", CType(lstSource.Columns(Col).TextAlign, Int32))
        Next


        AddChild(Root, "Data", "")
        Dim item As ListViewItem
        Dim subitem As ListViewItem.ListViewSubItem

        For Each item In lstSource.Items
            AddChild("Data", "Row", "")
            For Each subitem In item.SubItems
                ' SubItems includes the item's own text as its first entry, so Count ends up as
                ' the number of cells in the row.
                Count += 1
                AddChild("Row", "Element", subitem.Text)
            Next
            ' Short rows are padded to the column count. With 5 columns and 3 cells, 2 empty
            ' Elements are added, which keeps rows aligned for XMLtoListView.
            If Count < lstSource.Columns.Count Then
                For y = 1 To (lstSource.Columns.Count - Count)
                    AddChild("Row", "Element", "")
                Next
            End If
            Count = 0
        Next

        WriteDoc(WriteToPath)
    End Sub

    Public Sub XMLtoListView(ByVal XMLPath As String, ByRef lstTarget As ListView, Optional ByVal ClearCols As Boolean = True)
        LoadDoc(XMLPath)
        Dim Count, i As Int32
        Dim Root As String = m_XMLDoc.DocumentElement.Name
        Dim Cols As Collections.ArrayList
        Dim Widths As Collections.ArrayList
        Dim Align As Collections.ArrayList
        Dim CellVal As String
        Dim Item As ListViewItem
        ' Headers, widths and alignments come back as parallel lists in document order, so entry n
        ' of each belongs to column n.
        Cols = GetValues("/" & Root & "/Structure/Column")
        Widths = GetAttributes("/" & Root & "/Structure/Column", "width", "", "")
        Align = GetAttributes("/" & Root & "/Structure/Column", "textalign", "", "")
        If ClearCols Then
            lstTarget.Columns.Clear()
            For Count = 0 To Cols.Count - 1
                lstTarget.Columns.Add(CStr(Cols(Count)), CInt(Widths(Count)), CType(Align(Count), HorizontalAlignment))
            Next
        End If
        lstTarget.Items.Clear()
        Cols = GetValues("/" & Root & "/Data/Row/Element")
        ' All Elements arrive as one flat list and are split into rows by column count. With 3
        ' columns, elements 0 to 2 form the first item and element 3 starts the next. The target's
        ' columns must therefore match the saved ones when ClearCols is False.
        For Count = 0 To Cols.Count - 1

            CellVal = Cols(Count)
            If i = lstTarget.Columns.Count Then i = 0
            If i = 0 Then
                Item = lstTarget.Items.Add(CellVal)
            Else
                Item.SubItems.Add(CellVal)
            End If

            ' Rows alternate Linen and White by index, the same shading the word report uses.
            If Item.Index Mod 2 = 0 Then Item.BackColor = Color.Linen Else Item.BackColor = Color.White
            i += 1
        Next

    End Sub

#Region "TreeList"
    Public Sub TreeListViewToXML(ByVal lstSource As TreeListView.TreeListView, ByVal WriteToPath As String)
        ' Roots are named as in ListViewToXML; this format stores column widths but no alignment.
        Dim Root As String = lstSource.Name.ToString.Replace("lst", "")
        Dim Col As Int32

        CreateDoc(Root)
        AddChild(Root, "Structure", "")

        For Col = 0 To lstSource.Columns.Count - 1
            AddChild("Structure", "Column", lstSource.Columns(Col).Text)
            AddAttribute("Column", "width", lstSource.Columns(Col).Width)
        Next


        AddChild(Root, "Data", "")
        Dim item As TreeListView.Item

        ' Each top-level node becomes a Node element whose text is both its content and its value
        ' attribute, with its ID as index. The SubNode and Item calls then land on the last Node
        ' and last SubNode, which are the ones just created.
        For Each Node As TreeListView.Node In lstSource.Nodes
            AddChild("Data", "Node", Node.Text)
            AddAttribute("Node", "value", Node.Text)
            AddAttribute("Node", "index", Node.ID)
            For Each subNode As TreeListView.Node In Node.Nodes
                AddChild("Node", "SubNode", "")
                AddAttribute("SubNode", "value", subNode.Text)
                AddAttribute("SubNode", "index", subNode.ID)
                For Each item In subNode.Items
                    ' Only item texts are written; the subnode's own text is kept in its value
                    ' attribute.
                    AddChild("SubNode", "Item", item.Text)
                Next
            Next
        Next


        WriteDoc(WriteToPath)
    End Sub

    Public Sub XMLtoTreeListView(ByVal XMLPath As String, ByRef lstTarget As TreeListView.TreeListView, Optional ByVal ClearCols As Boolean = True)
        LoadDoc(XMLPath)
        Dim Count As Int32
        Dim Root As String = m_XMLDoc.DocumentElement.Name
        Dim Cols As Collections.ArrayList
        Dim Widths As Collections.ArrayList
        Dim Align As Collections.ArrayList
        Dim Headings As Collections.ArrayList
        Dim Items As Collections.ArrayList
        Dim Node As TreeListView.Node
        Cols = GetValues("/" & Root & "/Structure/Column")
        Widths = GetAttributes("/" & Root & "/Structure/Column", "width", "", "")
        Align = GetAttributes("/" & Root & "/Structure/Column", "textalign", "", "")
        If ClearCols Then
            lstTarget.Columns.Clear()
            For Count = 0 To Cols.Count - 1
                lstTarget.Columns.Add(CStr(Cols(Count)), CInt(Widths(Count)))
            Next
        End If
        ' Top-level nodes are rebuilt from the value attributes rather than the element text, and
        ' each one is expanded.
        Headings = GetAttributes("/" & Root & "/Data/Node", "value", "", "")
        For Count = 0 To Headings.Count - 1
            Node = lstTarget.Nodes.Add(Headings(Count))
            Node.Expand()
        Next
        ' Items and SubNodes list the same SubNode elements in document order, so a given Count
        ' refers to the same subnode in both.
        Items = GetAttributes("/" & Root & "/Data/Node/SubNode", "value", "", "")
        Dim SubNodes As XmlNodeList = m_XMLDoc.SelectNodes("/" & Root & "/Data/Node/SubNode")
        Dim PID As Int32
        For Count = 0 To Items.Count - 1
            ' A subnode goes under the parent at its Node's position, so a parent saved without
            ' subnodes keeps none.
            PID = SubNodes(Count).SelectNodes("../preceding-sibling::Node").Count
            ' A SubNode inside the third Node has two earlier Node siblings, so PID is 2 and the
            ' subnode goes under Nodes(2).
            Dim p As TreeListView.Node = lstTarget.Nodes(PID).Nodes.Add(Items(Count))
            ' The first column holds the subnode text. Each subnode takes the values of its own
            ' Item elements, however many it was saved with.
            For Each Value As XmlNode In SubNodes(Count).SelectNodes("Item")
                p.Items.Add(Value.InnerText)
            Next
        Next
    End Sub

#End Region

End Class
