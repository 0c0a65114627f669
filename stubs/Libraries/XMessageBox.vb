' Stand-in for ProESTPlus.XMessageBox: hands the message on to Windows Forms' MessageBox.

Namespace ProESTPlus

    Public Enum XMessageBoxButtons
        OK = MessageBoxButtons.OK
        YesNo = MessageBoxButtons.YesNo
        RetryCancel = MessageBoxButtons.RetryCancel
    End Enum

    ''' <summary>The values match MessageBoxIcon's, so a MessageBoxIcon may be passed.</summary>
    Public Enum XMessageBoxIcon
        None = MessageBoxIcon.None
        [Error] = MessageBoxIcon.Error
        [Stop] = MessageBoxIcon.Stop
        Warning = MessageBoxIcon.Warning
        Exclamation = MessageBoxIcon.Exclamation
        Information = MessageBoxIcon.Information
    End Enum

    Public Class XMessageBox
        Public Shared Function Show(ByVal text As String, ByVal caption As String, ByVal buttons As XMessageBoxButtons, Optional ByVal icon As XMessageBoxIcon = XMessageBoxIcon.None) As DialogResult
            Return MessageBox.Show(text, caption, CType(buttons, MessageBoxButtons), CType(icon, MessageBoxIcon))
        End Function
    End Class

End Namespace
