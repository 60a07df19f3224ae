' Stand-in for WPF's System.Windows.MessageBox, MessageBoxButton and MessageBoxResult
' (PresentationFramework), which Mono does not have. It shows a Windows Forms message box
' and returns the user's answer; the values are WPF's, which match DialogResult's.
Namespace System.Windows

    Public Enum MessageBoxButton
        OK = 0
        OKCancel = 1
        YesNoCancel = 3
        YesNo = 4
    End Enum

    Public Enum MessageBoxResult
        None = 0
        OK = 1
        Cancel = 2
        Yes = 6
        No = 7
    End Enum

    Public NotInheritable Class MessageBox
        Public Shared Function Show(messageBoxText As String, caption As String, button As MessageBoxButton) As MessageBoxResult
            Return CType(Forms.MessageBox.Show(messageBoxText, caption, CType(button, Forms.MessageBoxButtons)), MessageBoxResult)
        End Function
    End Class

End Namespace
