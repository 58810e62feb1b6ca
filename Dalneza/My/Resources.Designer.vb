Namespace My.Resources

    'Images (blank placeholders for the missing art) and sounds of My/Resources.resx.
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(), _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("Dalneza.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property


        Friend ReadOnly Property _auto() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("_auto", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property AdaptationGreen() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("AdaptationGreen", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property AdaptationRed() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("AdaptationRed", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property amp() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("amp", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property amp_() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("amp_", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property auto_() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("auto_", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property bas() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("bas", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property bas_() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("bas_", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cad_closed() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("cad_closed", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cad_closed_i() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("cad_closed_i", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cad_open() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("cad_open", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cad_open_i() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("cad_open_i", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property camdegradee() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("camdegradee", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cornopen() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("cornopen", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cornopen_i() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("cornopen_i", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property corntimer() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("corntimer", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property corntimer_i() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("corntimer_i", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property diag() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("diag", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property diag_bas_droite() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("diag_bas_droite", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property diag_bas_droite_() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("diag_bas_droite_", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property diag_bas_gauche() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("diag_bas_gauche", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property diag_bas_gauche_() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("diag_bas_gauche_", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property diag_haut_droite() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("diag_haut_droite", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property diag_haut_droite_() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("diag_haut_droite_", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property diag_haut_gauche() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("diag_haut_gauche", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property diag_haut_gauche_() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("diag_haut_gauche_", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property diag_i() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("diag_i", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property droite() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("droite", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property droite_() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("droite_", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property eltaviklogo() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("eltaviklogo", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property flecheD() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("flecheD", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property flecheD_i() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("flecheD_i", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property flecheG() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("flecheG", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property flecheG_i() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("flecheG_i", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property flip() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("flip", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property flip_i() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("flip_i", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property fondcontroleur() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("fondcontroleur", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property fondidentifiant() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("fondidentifiant", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property fondidentifiantgreen() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("fondidentifiantgreen", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property fondidentifiantpipgreen() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("fondidentifiantpipgreen", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property fondperfqual() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("fondperfqual", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property gauche() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("gauche", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property gauche_() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("gauche_", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property grey() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("grey", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property haut() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("haut", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property haut_() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("haut_", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property identifiantfleche() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("identifiantfleche", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property innovared() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("innovared", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property lan() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("lan", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property LansatoGreen() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("LansatoGreen", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property max_alone() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("max_alone", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property max_alone_i() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("max_alone_i", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property max_ctrl() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("max_ctrl", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property max_ctrl_i() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("max_ctrl_i", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property maxl_push() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("maxl_push", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property menustar() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("menustar", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property menustar_i() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("menustar_i", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property mic() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("mic", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property openclosectrl() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("openclosectrl", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property openclosectrl_() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("openclosectrl_", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property OptimaGreen() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("OptimaGreen", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property OptimaRed() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("OptimaRed", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property parler() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("parler", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property parler_() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("parler_", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property parler_i() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("parler_i", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property perf() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("perf", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property perf_i() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("perf_i", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property photo() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("photo", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property photo1() As System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("photo1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property photo_i() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("photo_i", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property pip() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("pip", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property play() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("play", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property play_i() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("play_i", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property qual() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("qual", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property qual_i() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("qual_i", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property r1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("r1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property r1_() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("r1_", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property r2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("r2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property r2_() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("r2_", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property raildroite() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("raildroite", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property raildroite_() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("raildroite_", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property railgauche() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("railgauche", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property railgauche_() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("railgauche_", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property railstop() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("railstop", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property railstop_() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("railstop_", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property rec() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("rec", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property rec_blink() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("rec_blink", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property rec_i() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("rec_i", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property rec_square() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("rec_square", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property redcross() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("redcross", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property sound() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("sound", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property sound_i() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("sound_i", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property sound_mute() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("sound_mute", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property sound_mute_i() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("sound_mute_i", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property targetgrid() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("targetgrid", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ViewGreen() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ViewGreen", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ViewRed() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ViewRed", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property visionnagreen() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("visionnagreen", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property visionnared() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("visionnared", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property wan() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("wan", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property whip() As System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("whip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property zmoins() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("zmoins", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property zmoins_() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("zmoins_", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property zplus() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("zplus", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property zplus_() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("zplus_", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
