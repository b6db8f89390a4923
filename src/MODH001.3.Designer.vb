Namespace ProSteelTools
    Partial Class MODH001
        Inherits System.Windows.Forms.Form

    End Class
End Namespace
