''' <summary>
''' Holds one module's settings: an in-use flag, a base name, an image index, data, transient, final
''' and previous keywords, and an optional dialog form, all set by the constructor. Calling
''' ConstructFileNames afterwards fills the three file paths, which stay Nothing until then.
''' </summary>
Public Class MohidModule
    Public InUse As Boolean
    Public BaseName As String
    Public DataFile As String
    Public TransientFile As String
    Public FinalFile As String
    Public ImageIndex As Integer
    Public DataKeyWord As String
    Public TransientKeyWord As String
    Public FinalKeyWord As String
    Public PreviousKeyword As String
    Public DlgForm As System.Windows.Forms.Form

    ''' <summary>
    ''' InUse is assigned only when SetActiveState is True, otherwise it keeps False; optional
    ''' arguments passed as Nothing leave their fields Nothing.
    ''' </summary>
    Public Sub New(ByVal SetActiveState As Boolean, ByVal lInUse As Boolean, ByVal lBaseName As String, ByVal lImage As Integer, Optional ByVal lDataKeyword As String = Nothing, Optional ByVal lTransientKeyWord As String = Nothing, Optional ByVal lFinalKeyword As String = Nothing, Optional ByVal lPreviousKeyword As String = Nothing, Optional ByVal lForm As System.Windows.Forms.Form = Nothing)
        If SetActiveState = True Then
            InUse = lInUse
        End If
        BaseName = lBaseName
        ImageIndex = lImage
        If IsNothing(lDataKeyword) = False Then
            DataKeyWord = lDataKeyword
        End If
        If IsNothing(lTransientKeyWord) = False Then
            TransientKeyWord = lTransientKeyWord
        End If
        If IsNothing(lFinalKeyword) = False Then
            FinalKeyWord = lFinalKeyword
        End If
        If IsNothing(lPreviousKeyword) = False Then
            PreviousKeyword = lPreviousKeyword
        End If
        If IsNothing(lForm) = False Then
            DlgForm = lForm
        End If
    End Sub

    Sub ConstructFileNames(ByVal Dir As String, ByVal ID As Integer)

        ' With Dir "C:\run", BaseName "Sea" and ID 3, this gives "C:\run\data\Sea_3.dat"; Dir
        ' needs no trailing backslash, since one is added.
        DataFile = Dir + "\data\" + BaseName + "_" + Format(ID, "G") + ".dat"
        ' Transient and final results share the res folder, differing only by extension.
        TransientFile = Dir + "\res\" + BaseName + "_" + Format(ID, "G") + ".hdf"
        FinalFile = Dir + "\res\" + BaseName + "_" + Format(ID, "G") + ".fin"

    End Sub

End Class
