' Keeps a list of template entries of four strings each, which the constructor creates empty so
' callers can add items right away.
#Region " Option Statements "

Option Explicit On
Option Strict On
Option Infer On

#End Region

#Region " Imports "

Imports UniversalConfigTool.Helpers

#End Region

Public Class bhTemplateObjects
#Region " Private Declared Structs "
    Public templateList As List(Of templateItem)
    ''' <summary>
    ''' As a Structure, an item read from templateList is a copy, so changing its fields leaves the
    ''' stored entry unchanged.
    ''' </summary>
    Public Structure templateItem
        Public code As String
        Public parameters As String
        Public Description As String
        Public parametersFormat As String
    End Structure
#End Region


    Public Sub New()
        templateList = New List(Of templateItem)
    End Sub

End Class
