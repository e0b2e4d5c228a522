Imports System.IO
Imports System
Imports System.Xml
Imports System.Collections

''' <summary>
''' Process-wide settings store. Every value is held as a string in a Hashtable and written to one
''' XML file only when saveConfig is called.
''' </summary>
Public Class FileAccess
    Private filename As String
    Private Shared singletonObject As FileAccess
    Dim cfg As Hashtable

    Public Shared Function getInstance() As FileAccess
        Return FileAccess.getInstance("ommconfig.xml")
    End Function
    ''' <summary>
    ''' fn matters only on the first call. Later calls return the existing instance, whatever name
    ''' they pass.
    ''' </summary>
    Public Shared Function getInstance(ByVal fn As String) As FileAccess

        If singletonObject Is Nothing Then
            singletonObject = New FileAccess(fn)

        End If
        Return singletonObject
    End Function

    Private Sub New(ByVal fn As String)
        filename = fn
        initialize()
    End Sub

    ''' <summary>
    ''' Deletes any copies under the application folder or the working folder, then always settles
    ''' on ommconfig.xml under ApplicationData. fn is never part of the final path.
    ''' </summary>
    Private Sub initialize()

        If File.Exists(Path.Combine(Helper.ApplicationPath, filename)) Then
            Dim inf As New System.IO.FileInfo(Path.Combine(Helper.ApplicationPath, filename))
            ' The attributes are reset first, because a read-only file cannot be deleted.
            inf.Attributes = FileAttributes.Normal
            File.Delete(Path.Combine(Helper.ApplicationPath, filename))
        End If

        If File.Exists("osmconfig.xml") Then
            File.Delete("osmconfig.xml")
        End If

        If File.Exists(filename) Then
            File.Delete(filename)
        End If


        If Not Directory.Exists(Helper.ApplicationData) Then
            Directory.CreateDirectory(Path.Combine(Helper.AppData, "ZenvoRo"))
        End If

        filename = Path.Combine(Helper.ApplicationData, "ommconfig.xml")

        cfg = loadConfig()


    End Sub

    Public Sub Save(ByVal key As String, ByVal value As String)
        cfg(key) = value
    End Sub
    ''' <summary>
    ''' True is stored as "1" and False as an empty string; LoadBool counts any non-empty text as
    ''' True.
    ''' </summary>
    Public Sub Save(ByVal key As String, ByVal value As Boolean)
        If value Then
            cfg(key) = "1"
        Else
            cfg(key) = ""
        End If

    End Sub

    Public Sub Save(ByVal key As String, ByVal value As Long)
        cfg(key) = value.ToString
    End Sub
    Public Sub Save(ByVal key As String, ByVal c As Coordinates)
        cfg(key) = c.ToString
    End Sub
    Public Sub Save(ByVal key As String, ByVal i As Integer)
        cfg(key) = i.ToString
    End Sub

    Public Function LoadBool(ByVal key As String) As Boolean
        ' A missing key returns Nothing, which VB compares equal to "", so it loads as False.
        ' LoadLong and LoadInt return 0 in the same case.
        If cfg(key) <> "" Then Return True
        Return False
    End Function
    Public Function Load(ByVal key As String) As String
        Return CType(cfg(key), String)
    End Function
    Public Function LoadLong(ByVal key As String) As Long
        If cfg(key) <> "" Then
            ' Text that is not a valid number makes Parse throw.
            Return Long.Parse(CType(cfg(key), String))
        Else
            Return 0
        End If

    End Function
    Public Function LoadInt(ByVal key As String) As Integer
        If cfg(key) <> "" Then
            Return Integer.Parse(CType(cfg(key), String))
        Else
            Return 0
        End If

    End Function

    Public Function LoadCoords(ByVal key As String) As Coordinates
        Return Coordinates.Parse(CType(cfg(key), String))
    End Function

    Public Sub saveConfig()
        ' Rewrites the whole file from the table. Keys become element names, so they must be valid
        ' XML names. Hashtable order is not fixed, so element order can change between saves.
        If Not filename = "" Then

            If File.Exists(filename) Then
                File.Delete(filename)
            End If


            Dim output As New StreamWriter(filename)

            Dim conf As New XmlTextWriter(output)
            conf.Formatting = Formatting.Indented

            conf.WriteStartElement("config")
            Dim myEnumerator As IDictionaryEnumerator = cfg.GetEnumerator()

            While myEnumerator.MoveNext()
                Dim DictEntry As DictionaryEntry = myEnumerator.Current
                conf.WriteElementString(DictEntry.Key, DictEntry.Value)
            End While

            conf.WriteEndElement()
            conf.Flush()
            conf.Close()


        End If
    End Sub


    Private Function loadConfig() As Hashtable
        Dim newcfg As New Hashtable
        If Not filename = "" Then
            If File.Exists(filename) Then
                Dim conf As New XmlDocument

                conf.Load(filename)

                ' Only the children of the first config element are read.
                Dim tmp As XmlNodeList = conf.GetElementsByTagName("config")
                Dim list As XmlNode
                If tmp.Count > 0 Then
                    list = tmp.Item(0)
                    tmp = list.ChildNodes
                    For i As Integer = 0 To tmp.Count - 1
                        ' Hashtable.Add throws on a duplicate element name, which makes the whole
                        ' load fail.
                        newcfg.Add(tmp(i).Name, tmp(i).InnerText)
                    Next
                End If
            End If
        End If
        Return newcfg
    End Function
End Class
