Imports System.IO
Imports System.Xml
Public Class clsXML
#Region "Declarations"
#Region "Variables"
    Private strFilename As String = ""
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
#End Region

#Region "Instance Methods"
    ''' <summary>
    ''' Writes an empty Configuration root only when the file is missing, so an existing file is not
    ''' replaced; any error is ignored.
    ''' </summary>
    Sub Create()
        Try
            If File.Exists(Filename) = False Then
                Dim sw As New StreamWriter(File.Open(Filename, FileMode.Create))
                sw.WriteLine("<?xml version=""1.0"" encoding=""utf-8""?>")
                sw.WriteLine("<Configuration>")
                sw.WriteLine("</Configuration>")
                sw.Close()
            End If
        Catch ex As Exception
        End Try
    End Sub

    Sub Delete()
        If File.Exists(Filename) Then
            File.Delete(strFilename)
        End If
    End Sub

    Public Function Read(ByVal strSection As String, ByVal strSetting As String, ByVal strDefault As String) As String
        Dim xmlDoc As New XmlDocument
        Dim oNode As XmlNode

        ' With no resolver, Load fetches no external DTDs or entities the file refers to.
        xmlDoc.XmlResolver = Nothing

        Try
            Create()
            xmlDoc.Load(Filename)

            oNode = xmlDoc.DocumentElement.SelectSingleNode("/Configuration/" & strSection & "/Setting[@Name=""" & strSetting & """]")
            If Not (oNode Is Nothing) Then
                Return oNode.Attributes.GetNamedItem("Value").Value
            Else
                Return strDefault
            End If
        Catch ex As Exception
            Return strDefault
        End Try
    End Function

    ''' <summary>
    ''' Rereads the file, changes or adds one Setting, and saves the whole document.
    ''' </summary>
    Public Sub Write(ByVal strSection As String, ByVal strSetting As String, ByVal strValue As String)
        Dim xmlDoc As New XmlDocument
        Dim oElement As XmlElement
        Dim oNode As XmlNode

        xmlDoc.XmlResolver = Nothing

        Try
            Create()
            xmlDoc.Load(Filename)

            oElement = xmlDoc.DocumentElement.SelectSingleNode("/Configuration/" & strSection & "/Setting[@Name=""" & strSetting & """]")
            If Not (oElement Is Nothing) Then
                oElement.Attributes.GetNamedItem("Value").Value = strValue
            Else
                ' A missing setting gets a new Setting element, placed under its section; the
                ' section is created under /Configuration when absent.
                oElement = xmlDoc.CreateElement("Setting")
                oElement.SetAttribute("Name", strSetting)
                oElement.SetAttribute("Value", strValue)

                oNode = xmlDoc.DocumentElement.SelectSingleNode("/Configuration/" & strSection)
                If Not (oNode Is Nothing) Then
                    oNode.AppendChild(oElement)
                Else
                    Try
                        oNode = xmlDoc.DocumentElement.SelectSingleNode("/Configuration")
                        oNode.AppendChild(xmlDoc.CreateElement(strSection))
                        oNode = xmlDoc.DocumentElement.SelectSingleNode("/Configuration/" & strSection)
                        oNode.AppendChild(oElement)
                    Catch ex2 As Exception
                        ' If /Configuration itself is missing, the method leaves without saving.
                        Exit Sub
                    End Try
                End If
            End If

            ' An error before this point skips the save, so a failed Write leaves the file
            ' unchanged and reports nothing.
            xmlDoc.Save(Filename)
        Catch ex As Exception
        End Try
    End Sub
#End Region
End Class
