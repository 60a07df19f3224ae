Option Strict On
Option Explicit On
Option Infer On
Imports System.ComponentModel
''' <summary>
''' Show options
''' </summary>
Public Class frm_Options

    ''' <summary>
    ''' Save settings and close
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDone.Click
        ' Grid and folder changes go straight into My.Settings; this call writes them to storage.
        My.Settings.Save()
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Set grid to show these properties and events
    ''' </summary>
    Private Sub frm_Options_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With userPropertyGrid
            ' Each load gets a new SimpleProperties whose properties read and write My.Settings,
            ' so nothing has to be copied back.
            .SelectedObject = New SimpleProperties()
        End With
    End Sub

    ''' <summary>
    ''' Set the folder that config files are saved in
    ''' </summary>
    Private Sub btnFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFolder.Click
        Dim folderPath As String
        folderPath = My.Settings.ConfigFileSavePath
        Dim parentPath As String
        Try
            ' GetDirectoryName throws on a path with invalid characters; the dialog then starts at
            ' My Documents.
            parentPath = IO.Path.GetDirectoryName(folderPath)
        Catch ex As Exception
            folderPath = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
        End Try

        With configTool.dlgSelectFolder
            .RootFolder = Environment.SpecialFolder.Desktop
            .SelectedPath = folderPath
            .ShowDialog()
        End With
        My.Settings.ConfigFileSavePath = configTool.dlgSelectFolder.SelectedPath
    End Sub
End Class
''' <summary>
'''  Converter class for Yes No property
''' </summary>
Public Class YesNo
    Inherits StringConverter
    ''' <summary>
    ''' This order is the order shown in the grid's dropdown.
    ''' </summary>
    Private _YesNo() As String = {"Yes", "No"}

    ''' <summary>
    ''' Standard values
    ''' </summary>
    Public Overrides Function GetStandardValues(ByVal context As System.ComponentModel.ITypeDescriptorContext) As System.ComponentModel.TypeConverter.StandardValuesCollection
        Return New StandardValuesCollection(_YesNo)
    End Function

    ''' <summary>
    ''' True limits the grid to the listed values, so free text cannot be typed.
    ''' </summary>
    Public Overrides Function GetStandardValuesExclusive(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
        Return True
    End Function
End Class
