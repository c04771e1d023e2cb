' Fills nine caption/value items with details from the first object of a WMI query when the panel
' loads, after recoloring child controls to the theme. The constructor wires the Load handler, and
' the handler builds its scope, query and property names through Decode with one shared key.
Imports System.Management

Partial Public Class HardwareInfoPanel
    Inherits ExpandablePanel
    Private components As System.ComponentModel.IContainer = Nothing

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        Me.InitializeComponent()


        ' Add any initialization after the InitializeComponent() call.
        AddHandler Me.Load, AddressOf Me.HardwareInfoPanel_Load

        Dim cv As Control

        ' Only direct children are visited; LabelValueControl items keep their own colors, and
        ' every other control takes the theme's first background and text colors.
        For Each cv In Me.Controls
            If TypeOf (cv) Is LabelValueControl = False Then
                '' Isso aqui é um hack. Mas como não tem jeito de herdar o estilo dos outros projetos, não pude fazer de forma melhor.
                cv.BackColor = Theme.StyleBackground1
                cv.ForeColor = Theme.StyleTextColor1
            End If
        Next

    End Sub


    Private Sub HardwareInfoPanel_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim stringKey As Int32 = 19
        Try
            Dim scope As New ManagementScope(Decode("", stringKey))
            Dim query As New ObjectQuery(Decode("", stringKey))
            Dim searcher As New ManagementObjectSearcher(scope, query)
            Dim objects As ManagementObjectCollection = searcher.Get


            ' Only the first returned object is used, because Exit For leaves after it; an empty
            ' result leaves every item unchanged.
            For Each os As ManagementObject In objects
                InfoItem1.SetCaption(Decode("", stringKey), os(Decode("", stringKey)))
                InfoItem2.SetCaption(Decode("", stringKey), String.Concat(os(Decode("", stringKey)), Decode("", stringKey)))
                InfoItem3.SetCaption(Decode("", stringKey), String.Concat(os(Decode("", stringKey)), Decode("", stringKey)))

                InfoItem4.SetCaption(Decode("", stringKey), os(Decode("", stringKey)))
                InfoItem5.SetCaption(Decode("", stringKey), os(Decode("", stringKey)))
                InfoItem6.SetCaption(Decode("", stringKey), os(Decode("", stringKey)))
                InfoItem7.SetCaption(Decode("", stringKey), os(Decode("", stringKey)))
                InfoItem8.SetCaption(Decode("", stringKey), os(Decode("", stringKey)))
                InfoItem9.SetCaption(Decode("", stringKey), os(Decode("", stringKey)))
                Exit For
            Next
        Catch ex As Exception
            ' Any error from WMI or from reading a property is logged and swallowed, so items set
            ' before it keep their captions.
            ErrorLogger.LogError(ex)
        End Try


    End Sub


End Class
