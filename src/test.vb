' When the form loads, fills its combo boxes with material, display class and shape size lists.
Imports Bentley.ProStructures
Imports PlugInBase.ProSteelDatabase
Imports PlugInBase.PlugInCommon
Imports ProSteelTools

Namespace ProSteelTools
Public Class test

    Private Sub test_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Call ListsFunctions.DisplayMaterialList(CBmaterial, 0)
        Call ListsFunctions.DisplayDisplayClassList(CBdarstellungsklasse, -1)
        ' Shape sizes are requested for the ANGLE section type.
        Call ListsFunctions.DisplayShapeSizeList(CBprofilgroesse, 1, -1, SectionType.ANGLE)
    End Sub
End Class
End Namespace
