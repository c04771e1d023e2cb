' The missing halves of small App.Scanning / App.Settings dialogs (the links their handlers answer; captions
' are hidden, so blank), the log viewer and the two-group check box table.

''' <summary>Opens the program's log file.</summary>
Public Module LogViewer
    Public Sub Open()
        If IO.File.Exists(NorlaRia.Base.CONSTS.DEBUG_FILE) Then Process.Start(NorlaRia.Base.CONSTS.DEBUG_FILE)
    End Sub
End Module

''' <summary>The check boxes of the selection table.</summary>
Public Class CheckBoxBase
    Inherits CheckBox
End Class

''' <summary>Two columns of check boxes, each a group the selection dialog inverts or clears.</summary>
Public Class CheckBoxTable
    Inherits TableLayoutPanel

    Public Sub New()
        ColumnCount = 2
    End Sub

    Private Function GetGroup(ByVal group As Integer) As Control()
        Return Controls.Cast(Of Control)().Where(Function(c) GetColumn(c) = group).ToArray()
    End Function

    Public Function GetFirstGroup() As Control()
        Return GetGroup(0)
    End Function

    Public Function GetSecondGroup() As Control()
        Return GetGroup(1)
    End Function
End Class

Namespace App.Scanning
    Partial Public Class WarningDialog
        Public Sub New()
            DialogLinks.Add(Me, 40, AddressOf OnLogLinkClicked)
        End Sub
    End Class

    Partial Public Class SelectionForm
        Public Sub New()
            checkTable = New CheckBoxTable With {.Dock = DockStyle.Top, .AutoSize = True}
            Controls.Add(checkTable)
            DialogLinks.Add(Me, 160, AddressOf linkInvertFirst_LinkClicked)
            DialogLinks.Add(Me, 180, AddressOf linkClearFirst_LinkClicked)
            DialogLinks.Add(Me, 200, AddressOf linkInvertSecond_LinkClicked)
            DialogLinks.Add(Me, 220, AddressOf linkClearSecond_LinkClicked)
            DialogLinks.Add(Me, 240, AddressOf linkClose_LinkClicked)
        End Sub
    End Class
End Namespace

Namespace App.Settings
    Partial Public Class BaseForm
        Private components As System.ComponentModel.IContainer
    End Class

    Partial Public Class ProgressForm
        Private components As System.ComponentModel.IContainer
    End Class
End Namespace
