' Offers the drive letters A to Z that Environment.GetLogicalDrives does not report as in use,
' each as a DriveLetterNode child. The list is built on the first GetChildren call and then
' cached; calling LoadDrives again replaces it with fresh nodes and clears any selection. All
' nodes share one array of siblings, so SetChecked on one node can clear the others and at most
' one letter stays selected.
Namespace RegistryScan

    ''' <summary>Nabízí výběr volného písmene disku.</summary>
    Public Class DriveLetterTree
        Implements __n5feceb66ffc86f38d952786c.__n40f2b6e9b169afed3838d9ac

#Region " Abstract implementation "

        Public Function GetName() As String Implements __n5feceb66ffc86f38d952786c.__n40f2b6e9b169afed3838d9ac.GetName
            Return Strings2.bsv()
        End Function

        Public Function GetTooltip() As String Implements __n5feceb66ffc86f38d952786c.__n40f2b6e9b169afed3838d9ac.GetTooltip
            Return Nothing
        End Function

        Public Function GetChildren() As IRegistryItem() Implements __n5feceb66ffc86f38d952786c.__n40f2b6e9b169afed3838d9ac.GetChildren
            ' Only a Nothing array triggers loading. An empty array, produced when all 26 letters
            ' are in use, is kept and not reloaded.
            If SubOptionsIO Is Nothing Then LoadDrives()
            Return SubOptionsIO
        End Function

        ''' <summary>Subopce pro výběr disku.</summary>
        Private SubOptionsIO() As IRegistryItem

#End Region

#Region " SubOptions implementation "

        ''' <summary>Zabezpečí vyhledání volných písmen disků.</summary>
        Public Sub LoadDrives()
            ' Probíhá prohledání
            Dim allDrives() As String = Environment.GetLogicalDrives
            Dim availableDrives As New List(Of Char)()
            ' a jsou vytvořeny subOptions, sloužící pro výběr disku
            For code As Integer = AscW("A"c) To AscW("Z"c)
                Dim c As Char = ChrW(code)
                availableDrives.Add(c)
                For Each AvailableDrive As String In allDrives
                    If AvailableDrive(0).ToString.ToUpper = c.ToString.ToUpper Then
                        availableDrives.Remove(c)
                        Exit For
                    End If
                Next
            Next

            ' A VB array bound is the last index, so Count - 1 gives Count elements. With no free
            ' letters the bound is -1 and the array is empty.
            Me.SubOptionsIO = New DriveLetterNode(availableDrives.Count - 1) {}
            Dim t As Int32 = 0

            ' Vytvoření subOptions
            For Each dr As Char In availableDrives
                ' Every node receives the same array, which is still being filled. Because the
                ' reference is shared, each node sees all its siblings once the loop ends.
                ' DirectCast succeeds because the array was created as DriveLetterNode(), even
                ' though the field is typed IRegistryItem().
                Me.SubOptionsIO(t) = New DriveLetterNode(dr, DirectCast(Me.SubOptionsIO, DriveLetterNode()))

                t += 1
            Next
        End Sub

        ''' <summary>Jedna možnost výběru disku.</summary>
        Private Class DriveLetterNode : Implements IRegistryItem

#Region " Ctor "

            ''' <summary>Inicializuje novou instanci třídy <see cref="DriveLetterNode"/>.</summary>
            ''' <param name="c">Písmeno disku.</param>
            ''' <param name="siblings">Ostatní subOptions, souřadnicové.</param>
            Public Sub New(ByVal c As Char, ByVal siblings() As DriveLetterNode)
                Me._c = c
                Me.SubOpts = siblings
            End Sub

#End Region

#Region " Implements and Overloads "

            Public Function GetName() As String Implements IRegistryItem.GetName
                Return Me._c.ToString
            End Function

            ''' <summary>
            ''' Despite its name, this implements IRegistryItem.GetDescription, and it returns the
            ''' same bsu text for every letter.
            ''' </summary>
            Public Function GetTooltip() As String Implements IRegistryItem.GetDescription
                Return Strings2.bsu()
            End Function

            Public Function IsChecked() As Boolean Implements IRegistryItem.IsEnabled
                Return Me._selected
            End Function

            Public Sub SetChecked(ByVal value As Boolean) Implements IRegistryItem.SetEnabled
                ' Clears the flag on every sibling, including this node, before setting its own.
                ' Selecting one letter therefore deselects the rest, and SetChecked(False) leaves
                ' no letter selected.
                For Each opt As DriveLetterNode In Me.SubOpts
                    opt._selected = False
                Next
                Me._selected = value
            End Sub

            ''' <summary>Písmeno disku.</summary>
            Private _c As Char

            ''' <summary>True, pokud jsme byli zaškrtnuti (vybráni).</summary>
            Private _selected As Boolean

            ''' <summary>Subopce, možné k vybrání.</summary>
            Private SubOpts() As DriveLetterNode

#End Region

        End Class

#End Region

    End Class

End Namespace
