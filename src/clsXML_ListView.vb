Imports System.IO
Imports System.Xml
Public Class clsXML_ListView
#Region "Declarations"
#Region "Variables"
    Private strFilename As String = ""
    Private lstvList As ListView
#End Region
#End Region

#Region "Properties"
    Property Filename() As String
        Set(ByVal value As String)
            strFilename = value
        End Set
        Get
            Return strFilename
        End Get
    End Property

    Property List() As ListView
        Set(ByVal value As ListView)
            lstvList = value
        End Set
        Get
            Return lstvList
        End Get
    End Property
#End Region

#Region "Instance Methods"
    ''' <summary>
    ''' Writes one Item element a row, holding one Column element (its Text attribute) for the
    ''' row's text and each sub-item in column order. The file is overwritten.
    ''' </summary>
    Public Sub Write(ByVal bSelectedOnly As Boolean)
        Dim xmlDoc As New XmlDocument
        Dim oRoot As XmlElement
        Dim oItem As XmlElement
        Dim oColumn As XmlElement

        xmlDoc.XmlResolver = Nothing
        xmlDoc.AppendChild(xmlDoc.CreateXmlDeclaration("1.0", "utf-8", Nothing))
        oRoot = xmlDoc.CreateElement("List")
        xmlDoc.AppendChild(oRoot)

        For Each lvi As ListViewItem In List.Items
            If bSelectedOnly = False OrElse lvi.Selected Then
                oItem = xmlDoc.CreateElement("Item")
                For Each lvsi As ListViewItem.ListViewSubItem In lvi.SubItems
                    oColumn = xmlDoc.CreateElement("Column")
                    oColumn.SetAttribute("Text", lvsi.Text)
                    oItem.AppendChild(oColumn)
                Next
                oRoot.AppendChild(oItem)
            End If
        Next

        xmlDoc.Save(Filename)
    End Sub

    ''' <summary>
    ''' Loads up to intCount rows (-1: all). Rows are added without a group: a list with groups is
    ''' sorted into them afterwards by FrmMain.wndSortIntoGroups.
    ''' </summary>
    Public Sub Read(ByVal intCount As Integer, ByVal bClear As Boolean, ByVal bNoGroups As Boolean)
        Dim xmlDoc As New XmlDocument
        Dim lvi As ListViewItem
        Dim intRead As Integer = 0

        xmlDoc.XmlResolver = Nothing
        xmlDoc.Load(Filename)

        If bClear Then List.Items.Clear()

        For Each oItem As XmlNode In xmlDoc.DocumentElement.SelectNodes("/List/Item")
            If intCount <> -1 AndAlso intRead >= intCount Then Exit For

            Dim oColumns As XmlNodeList = oItem.SelectNodes("Column")
            lvi = New ListViewItem(oColumns(0).Attributes.GetNamedItem("Text").Value)
            For i As Integer = 1 To oColumns.Count - 1
                lvi.SubItems.Add(oColumns(i).Attributes.GetNamedItem("Text").Value)
            Next
            List.Items.Add(lvi)
            intRead += 1
        Next
    End Sub
#End Region
End Class
