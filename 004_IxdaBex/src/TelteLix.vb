Namespace Global.PelvaTixPostCodeCOMClass

    ' The lookup component under its COM names. A COM class is created without arguments, so it
    ' works on the current directory.
    Public Class TelteLix
        Inherits Global.IxdaBex.IxdaBex

        Public Sub New()
            MyBase.New(CurDir())
        End Sub
    End Class

    Public Class TelteLixClass
        Inherits TelteLix
    End Class

End Namespace
