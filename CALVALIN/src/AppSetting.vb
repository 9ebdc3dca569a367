' Holds one key/value pair and reports each change to an optional AppSettings owner through
' Update. Only the Friend constructor sets that owner; the public constructors leave it Nothing,
' so changes made through them notify no one.
Option Explicit On 
Option Strict On

Imports Microsoft.Win32


Public Class AppSetting
    Dim mParent As AppSettings
    Dim mstrKey As String
    Dim mstrValue As String

    Public Property Key() As String
        Get
            Return mstrKey
        End Get
        Set(ByVal Value As String)
            ' Update runs before the assignment, so the owner still sees the old key on this
            ' object when it is called.
            UpdateParent()
            mstrKey = Value
        End Set
    End Property

    Public Property Value() As String
        Get
            Return mstrValue
        End Get
        Set(ByVal Value As String)
            UpdateParent()
            mstrValue = Value
        End Set
    End Property

    Private Sub UpdateParent()
        If mParent IsNot Nothing Then
            mParent.Update(Me)
        End If
    End Sub

    Public Sub New()
        Me.New(String.Empty, String.Empty)
    End Sub

    Public Sub New(ByVal Key As String, ByVal Value As String)
        Me.New(Key, Value, Nothing)
    End Sub

    Friend Sub New(ByVal Key As String, ByVal Value As String, _
      ByVal Parent As AppSettings)
        mstrKey = Key
        mstrValue = Value
        mParent = Parent
    End Sub
End Class
