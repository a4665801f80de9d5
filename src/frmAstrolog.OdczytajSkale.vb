' Reports the default printer's name and measures the desktop's physical pixel size against the
' primary screen's scaled bounds. It stores both the pixel counts and their per-axis ratio in
' Deklar. The two methods are independent and share no state.
Imports System.Data.SqlTypes
Imports System.Drawing.Printing
Imports astrologclassLibrary
Imports astrologclassLibrary.Taro
Imports System.Data.SqlClient


Partial Public Class frmAstrolog
    Inherits System.Windows.Forms.Form

    ' https://stackoverflow.com/questions/63903785/using-vb-net-get-the-screen-resolution-percentage-and-windows-size-percentage

    Public Shared Function DefaultPrintername() As String
        Dim drukarka As PrinterSettings = New PrinterSettings
        ' A new PrinterSettings starts out set to the default printer; any failure while reading
        ' its name returns an empty string instead of raising.
        Try
            '   wybrana drukarka domyślna
            DefaultPrintername = drukarka.PrinterName
        Catch ex As Exception
            DefaultPrintername = ""
        Finally
            drukarka = Nothing
        End Try

    End Function

    Public Sub odczytajSkale()
        '   pobierze rozdzielczosc ekranu i ustali skale ( np. 1,25 dla 125% )
        '   zapisze wyniki w zmiennych TruepixX/Y i sclX/Y

        ' https://www.vbforums.com/showthread.php?320420-VB-Get-exact-screen-resolution-independent-of-scaling-settings
        ' Solution to get the resolution without scaling:

        Dim hdc As IntPtr
        Dim actualResolution As Size

        ' A Graphics object built from a zero window handle covers the whole screen. Its device
        ' context must be released before the Using block disposes it, which the ReleaseHdc call
        ' at the end does.
        Using g As Graphics = Graphics.FromHwnd(IntPtr.Zero) : hdc = g.GetHdc

            actualResolution = New Size(GetDeviceCaps(hdc, DESKTOPHORZRES), GetDeviceCaps(hdc, DESKTOPVERTRES))

            Deklar.TruepixX = actualResolution.Width
            Deklar.TruepixY = actualResolution.Height

            ' This is the physical width over the scaled width, rounded to two decimals; for
            ' example, 1920 physical over 1536 scaled gives 1.25.
            Deklar.sclX = CSng(Math.Round((actualResolution.Width / Screen.PrimaryScreen.Bounds.Width), 2))
            Deklar.sclY = CSng(Math.Round((actualResolution.Height / Screen.PrimaryScreen.Bounds.Height), 2))

            g.ReleaseHdc(hdc)
        End Using

    End Sub

End Class
'   koniec class
