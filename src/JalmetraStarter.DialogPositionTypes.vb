' Provides two AutoCAD commands that both run one routine deleting files matching `*_WndCfg.sve`
' and `*_WndCfg.tmp` from the folder returned by `PSTTempPath`. Also declares a structure of
' string fields and a small group record that sorts by its position number.
Imports System.IO
Imports System.Reflection.Assembly
Imports System.Runtime.Serialization.Formatters

Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Runtime.CommandFlags
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.Colors

Namespace ProSteelTools
Partial Public Class JalmetraStarter
    Implements IExtensionApplication

    ''' <summary>
    ''' Both command names call the same routine, so they behave identically.
    ''' </summary>
    <CommandMethod("PSW_Dialoge_Standardposition")>
    Public Sub PSW_Dialoge_Standardposition()
        Dialogposition_reset()
    End Sub
    <CommandMethod("PST_Dialogposition_reset")>
    Public Sub PST_Dialogposition_reset()
        Dialogposition_reset()
    End Sub
    ''' <summary>
    ''' If the folder does not exist, nothing happens; otherwise every file matching either pattern
    ''' is deleted. An exception from `Delete` (for example a locked file) ends the routine and
    ''' leaves the remaining files in place.
    ''' </summary>
    Public Sub Dialogposition_reset()
        Dim mTempPath As String
        mTempPath = PSTTempPath()

        ' Creating a `DirectoryInfo` does not require the folder to exist, so building it before
        ' the existence check is harmless.
        Dim mTempFolder As System.IO.DirectoryInfo = New System.IO.DirectoryInfo(mTempPath)
        If System.IO.Directory.Exists(mTempPath) Then
            Dim mFI As System.IO.FileInfo
            For Each mFI In mTempFolder.GetFiles("*_WndCfg.sve")
                mFI.Delete()
            Next
            ' The `.tmp` matches are deleted only after all the `.sve` matches have gone.
            For Each mFI In mTempFolder.GetFiles("*_WndCfg.tmp")
                mFI.Delete()
            Next
        End If
    End Sub

    ''' <summary>
    ''' Only string fields and no logic; every field starts as `Nothing` until assigned.
    ''' </summary>
    Public Structure PSTResources
        Public Selection As String
        Public Cancel As String
        Public File1Not As String
        Public File2Not As String
        Public File3Not As String
        Public SelectPart As String
        Public StandardSh As String
        Public Plate As String
        Public ArcCombiSh As String
        Public ArcDaWaSh As String
        Public ArcPlate As String
        Public ArcUserSh As String
        Public ArcStandardSh As String
        Public ArcWeldSh As String
        Public Assemblie As String
        Public Benchmark As String
        Public PolylCombiSh As String
        Public PolyDaWaSh As String
        Public FlangedPlate As String
        Public PolyUserSh As String
        Public PolyStandardSh As String
        Public PolyWeldSh As String
        Public Bolt As String
        Public Bracing As String
        Public SpiralStair As String
        Public CombiSh As String
        Public DaWaSh As String
        Public Workframe As String
        Public HandRail As String
        Public ElevationFlag As String
        Public Ladder As String
        Public Purlin As String
        Public PositionFlag As String
        Public ShapeDistribution As String
        Public SolidReference As String
        Public UserSh As String
        Public SpecialPart As String
        Public Stair As String
        Public VolumeBody As String
        Public BtTrain As String
        Public WeldFlag As String
        Public WeldSh As String
        Public ViewFrame As String
        Public MainPart As String
        Public SubPart As String
        Public SinglePart As String
        Public NoPSObject As String
        Public NoPosGroup As String
        Public NoAdobe As String
        Public MainPartwithoutSubparts As String
        Public ChangeFromViewPort As String
    End Structure

    ''' <summary>
    ''' Pairs a position number with a handle string, and orders instances by the number alone.
    ''' </summary>
    Public Class PsdGroupData
        Implements IComparable

        Public mGroupPosnum As Double
        Public mMainPartHandle As String
        Public Function CompareTo(ByVal o As Object) As Integer _
                  Implements IComparable.CompareTo
            ' Any argument that is not a `PsdGroupData`, including `Nothing`, raises
            ' `ArgumentException`, so lists being sorted must hold only this type.
            If (Not (TypeOf (o) Is PsdGroupData)) Then
                Throw New ArgumentException(
                  "o muss vom Typ 'PsdGroupData'sein, ist aber vom Typ '" _
                  & TypeName(o) & "'.")
            Else
                Dim other As PsdGroupData = CType(o, PsdGroupData)
                ' Ascending order: this=3, other=5 gives -1, so this sorts first. Equal numbers
                ' return 0 whatever the handles are, so sorting leaves their relative order
                ' undefined.
                If (other.mGroupPosnum = Me.mGroupPosnum) Then
                    Return 0
                ElseIf (other.mGroupPosnum < Me.mGroupPosnum) Then
                    Return 1
                Else
                    Return -1
                End If
            End If
        End Function
        ''' <summary>
        ''' The number and handle are joined by a space, e.g. 12 and "1A3" give "12 1A3".
        ''' </summary>
        Public Overrides Function ToString() As String
            Return mGroupPosnum & " " & mMainPartHandle
        End Function
    End Class

End Class
End Namespace
