' Supplies a fixed group of nine on/off options through ISelectTweaker; NoticeForm passes a new
' instance to its options group. The group's name comes from resource text and it has no
' description. Values hands out the option array that each instance builds when it is constructed.
Namespace App.Benchmark
Friend Class ScanOptionGroup
    Implements ISelectTweaker

    Public Sub New()
        MyBase.New()
    End Sub

    Public ReadOnly Property Name() As String Implements ISelectTweaker.Name
        Get
            Return Global.Z.ResourceText.cw()
        End Get
    End Property

    Public ReadOnly Property Description() As String Implements ISelectTweaker.Description
        Get
            ' Callers must cope with a group whose description is Nothing.
            Return Nothing
        End Get
    End Property


    Public ReadOnly Property Values() As IBooleanTweaker() Implements ISelectTweaker.Values
        Get
            Return options
        End Get
    End Property
    ''' <summary>
    ''' Each BooleanOption takes a label, a description and a starting state; only the second option
    ''' starts True. This is an instance field, so every ScanOptionGroup creates its own option
    ''' objects. Values returns this same array on each call, so state changes persist for the life
    ''' of the instance.
    ''' </summary>
    Private options() As Global.OptionBase = {New Global.Forms.BooleanOption(Global.Z.ResourceText.cx(), Global.Z.ResourceText.cy(), False), _
                                                                    New Global.Forms.BooleanOption(Global.Z.ResourceText.cz(), Global.Z.ResourceText.da(), True), _
                                                                    New Global.Forms.BooleanOption(Global.Z.ResourceText.db(), Global.Z.ResourceText.dc(), False), _
                                                                New Global.Forms.BooleanOption(Global.Z.ResourceText.dd(), Global.Z.ResourceText.de(), False), _
                                                                New Global.Forms.BooleanOption(Global.Z.ResourceText.df(), Global.Z.ResourceText.dg(), False), _
                                                                New Global.Forms.BooleanOption(Global.Z.ResourceText.dh(), Global.Z.ResourceText.di(), False), _
                                                                New Global.Forms.BooleanOption(Global.Z.ResourceText.dj(), Global.Z.ResourceText.dk(), False), _
                                                                New Global.Forms.BooleanOption(Global.Z.ResourceText.dl(), Global.Z.ResourceText.dm(), False), _
                                                                New Global.Forms.BooleanOption(Global.Z.ResourceText.dn(), Global.Z.ResourceText.dp(), False)}
End Class
End Namespace
