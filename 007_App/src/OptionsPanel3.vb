' An expandable panel that gives its top line, bottom line and buffer panel their own handlers,
' then sets its icon.
Partial Public Class OptionsPanel3
    Inherits ExpandablePanel

#Region "Методы"


    Public Sub New()
        MyBase.New()

        Me.InitializeComponent()
        TopLine.Setting = New ButtonHandler()
        DownLine.Setting = New ButtonHandler2()


        BuferPanel.Model = New ItemHandler()

        Me.SetIcon(ResourceLoader.GetIcon("Буфер"))

    End Sub

#End Region

End Class
