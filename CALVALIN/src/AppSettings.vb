Option Explicit On 
Option Strict On

Imports System.Xml

''' <summary>
''' The &lt;add key value/&gt; entries of the &lt;appSettings&gt; section of one config file.
''' </summary>
Public Class AppSettings
    Implements IEnumerable, IDisposable

    ''' <summary>
    ''' Path of the config file; the constructor loads it and Save writes back to this same path.
    ''' </summary>
    Dim mstrFile As String
    ''' <summary>
    ''' When True, Add and Update call Save after every change; when False, changes stay in memory
    ''' until Save is called.
    ''' </summary>
    Dim mblnAutoSave As Boolean
    Dim mDoc As XmlDocument
    ''' <summary>
    ''' The appSettings element directly under the root; FindEntry, Add, Update and the enumerator
    ''' all work on its add children.
    ''' </summary>
    Dim mSection As XmlElement

    Public Sub New(ByVal ConfigFile As String, ByVal AutoSave As Boolean)
        mstrFile = ConfigFile
        mblnAutoSave = AutoSave
        mDoc = New XmlDocument
        ' Load throws if the file is missing or is not well-formed XML, so the file must exist
        ' before construction.
        mDoc.Load(mstrFile)
        ' The relative path finds only an appSettings element that is a direct child of the root;
        ' if there is none, an empty one is appended in memory and is written only on the next
        ' Save.
        mSection = CType(mDoc.DocumentElement.SelectSingleNode("appSettings"), XmlElement)
        If mSection Is Nothing Then
            mSection = mDoc.CreateElement("appSettings")
            mDoc.DocumentElement.AppendChild(mSection)
        End If
    End Sub

    ''' <summary>
    ''' Scans the add children in document order and returns the first whose key attribute equals
    ''' Key, or Nothing when none matches.
    ''' </summary>
    Private Function FindEntry(ByVal Key As String) As XmlElement
        For Each entry As XmlElement In mSection.SelectNodes("add")
            If entry.GetAttribute("key") = Key Then Return entry
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Rejects a key that is already present, so keys added through this class stay unique.
    ''' </summary>
    Public Sub Add(ByVal Setting As AppSetting)
        If FindEntry(Setting.Key) IsNot Nothing Then
            Throw New ArgumentException("The key '" & Setting.Key & "' already exists.")
        End If
        Dim entry As XmlElement = mDoc.CreateElement("add")
        entry.SetAttribute("key", Setting.Key)
        entry.SetAttribute("value", Setting.Value)
        mSection.AppendChild(entry)
        If mblnAutoSave Then Save()
    End Sub

    ''' <summary>
    ''' Only the value attribute changes; the key must already exist.
    ''' </summary>
    Public Sub Update(ByVal Setting As AppSetting)
        Dim entry As XmlElement = FindEntry(Setting.Key)
        If entry Is Nothing Then
            Throw New ArgumentException("The key '" & Setting.Key & "' does not exist.")
        End If
        entry.SetAttribute("value", Setting.Value)
        If mblnAutoSave Then Save()
    End Sub

    Public Sub Save()
        mDoc.Save(mstrFile)
    End Sub

    ''' <summary>
    ''' Copies the entries into a list when called, so entries added or changed later are not seen
    ''' by an enumeration already under way.
    ''' </summary>
    Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
        Dim list As New ArrayList
        For Each entry As XmlElement In mSection.SelectNodes("add")
            list.Add(New AppSetting(entry.GetAttribute("key"), entry.GetAttribute("value"), Me))
        Next
        Return list.GetEnumerator()
    End Function

    ''' <summary>
    ''' Drops the document without saving, so changes not yet saved are lost.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        mSection = Nothing
        mDoc = Nothing
    End Sub
End Class
