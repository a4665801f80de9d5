Option Strict On
Option Explicit On

Namespace My.Resources

    ' The images the code reads as My.Resources.X; each is a blank placeholder (Resources\blank.png).
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("ASTROLOG_5._0.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        Friend ReadOnly Property Cofnij() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Cofnij", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Drukuj() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Drukuj", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Kopiuj() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Kopiuj", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Nowy() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Nowy", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Opis_źródłowy() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Opis_źródłowy", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Otwórz() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Otwórz", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Ponów() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Ponów", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Szukaj() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Szukaj", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Usuń() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Usuń", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Wklej() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Wklej", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Wyjdź() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Wyjdź", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Wytnij() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Wytnij", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Zapisz() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Zapisz", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Zapisz_jako() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Zapisz_jako", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ZaznaczWszystko() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ZaznaczWszystko", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property niebo() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("niebo", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property niebo0() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("niebo0", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property niebo2() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("niebo2", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property niebo3() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("niebo3", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property niebo4() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("niebo4", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property niebo5() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("niebo5", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property niebo_blue() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("niebo_blue", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property pdf() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("pdf", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property potwierdz() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("potwierdz", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property zamień() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("zamień", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
