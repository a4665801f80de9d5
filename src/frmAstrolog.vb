' Declares the form's controls, its private state fields and three native Windows calls, with
' System.Runtime.InteropServices supplying the DllImport and CharSet attributes. The controls are
' two menu strips with a deep tree of menu items, two timers, a tooltip, color and folder dialogs,
' a panel, a label and eleven picture boxes. Every control field is Friend WithEvents, so Handles
' clauses on the form can bind handlers to it, and code elsewhere in the assembly can reach it.
' The native calls work on raw device contexts, and they need a fixed order: obtain a context,
' read or copy through it, then release it.
Imports System.Runtime.InteropServices

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmAstrolog
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' The form carries two separate MenuStrip controls. Which items sit under which strip or
    ''' submenu is decided by the Items and DropDownItems collections they are added to, not by the
    ''' order of these field declarations. Friend access lets other classes in the same assembly
    ''' enable, check or hide these items directly.
    ''' </summary>
    Friend WithEvents menuAstrolog1 As System.Windows.Forms.MenuStrip
    ''' <summary>
    ''' A ColorDialog is reusable. Each ShowDialog call returns DialogResult.OK or Cancel, and its
    ''' Color property keeps the last chosen value between calls, so reading Color after a cancelled
    ''' dialog yields the previous choice.
    ''' </summary>
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    ''' <summary>
    ''' Every ToolStripMenuItem raises Click on the UI thread. If a WithEvents field is reassigned
    ''' to a new item, VB detaches Handles-bound handlers from the old instance and attaches them to
    ''' the new one.
    ''' </summary>
    Friend WithEvents mnuTranzyty As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHoroskopTranzytowy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuZegarTranzytowy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTranzytyOkresowe As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSzukAspPla As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSzukAspDom As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuProgresje As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPrymarne As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSekundarne As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTercjarne As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDyrekcje As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDyrekcjePrymarne As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDyrekcjeSolarne As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTranzytyDoDyrekcji As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPlanetariusze As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSolariusz As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuLunariusz As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPlanetariusz As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMidpunkty As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMidpunktyRad As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMidpunktyTra As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPlanetoidy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPlanetoidyRad As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTranPlanetoid As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTrandoPlanetoid As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHoroskopy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRadix As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPorównawczy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPotrójny As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuKontaktowy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRelacyjny As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuWęzłyKsiężycowe As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPoczęciowy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHorarny As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEfemerydalny As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuProjektowany As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Only one of the two strips can be the form's MainMenuStrip, which is the strip used for MDI
    ''' menu merging and for Alt-key activation; the other behaves as an ordinary docked control.
    ''' </summary>
    Friend WithEvents menuAstrolog2 As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuSpisy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOsoby As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMiasta As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRenrivel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSymbolAspekty As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSymbolFigury As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOrbity As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOrbityHelio As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOrbityGeo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOrbityHelioLekkie As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOrbityHelioCiezkie As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOrbityGeoLekkie As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOrbityGeoCiezkie As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMapy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSwiat As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEuropa As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAmerykaPln As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAmerykaPld As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAmerykaSrodk As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAzja As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAfryka As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuBliskiWsch As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAustralia As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAnaliza As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAstrokanM As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAstrokanC As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuWyborAspektow As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' A Windows Forms Timer raises Tick through the message loop on the UI thread, so its handler
    ''' may touch controls without Invoke, but a slow handler freezes the form. Interval is in
    ''' milliseconds, so 1000 means one tick per second, and nothing ticks until Enabled is True or
    ''' Start is called.
    ''' </summary>
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents mnuBazy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuBackup As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAbout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSprawdzSpisy As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' A plain Label. Any Friend caller can change its Text, but only from the UI thread, since
    ''' Windows Forms controls are bound to the thread that created them.
    ''' </summary>
    Friend WithEvents lblSprawdzSpisy As System.Windows.Forms.Label
    Friend WithEvents mnuInnyAspekt As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuKonwersja As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' One ToolTip component serves any number of controls, because text is registered per control
    ''' with SetToolTip. Menu items are not covered by it, because each ToolStripItem shows its own
    ''' ToolTipText.
    ''' </summary>
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents mnuMapKol As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuKolorowana As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuKonturowa As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Panel1 is a container, so controls placed in its Controls collection move, hide and clip
    ''' with it, and hiding the panel hides everything inside it at once.
    ''' </summary>
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    ''' <summary>
    ''' Each PictureBox holds only a reference to its Image. Assigning a new Image does not dispose
    ''' the old one, so images replaced repeatedly are freed only by Dispose or by the garbage
    ''' collector.
    ''' </summary>
    Friend WithEvents picSłońce As System.Windows.Forms.PictureBox
    Friend WithEvents picPluton As System.Windows.Forms.PictureBox
    Friend WithEvents picNeptun As System.Windows.Forms.PictureBox
    Friend WithEvents picUran As System.Windows.Forms.PictureBox
    Friend WithEvents picSaturn As System.Windows.Forms.PictureBox
    Friend WithEvents picJowisz As System.Windows.Forms.PictureBox
    Friend WithEvents picMars As System.Windows.Forms.PictureBox
    Friend WithEvents picWenus As System.Windows.Forms.PictureBox
    Friend WithEvents picMerkury As System.Windows.Forms.PictureBox
    Friend WithEvents picZiemia As System.Windows.Forms.PictureBox
    Friend WithEvents picKsiężyc As System.Windows.Forms.PictureBox
    Friend WithEvents mnuTransfer3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuKalendarzEfem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuKalendarzTranzyt As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTabAspPla As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTabAspDom As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRocznyBio As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuKalendarzBio As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOdczytPixeli As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' After ShowDialog returns DialogResult.OK, SelectedPath holds the chosen folder; after
    ''' Cancel, it keeps its previous value.
    ''' </summary>
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents mnuAnimacjaUkładuSłonecznego As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuBiodynamika As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuZodiakKonstelacyjny As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuZodiakStały As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuZodiakZmienny As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTabelaIngresów As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Despite the img prefix, imgLupa, imgPDF and imgZodiak are declared as ToolStripMenuItem.
    ''' They therefore raise Click and accept DropDownItems like every other menu entry, and they
    ''' are not images.
    ''' </summary>
    Friend WithEvents imgLupa As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuProgPryZodiakalne As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuProgPryRzeczywiste As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuProgPryGouchon As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMundoskop As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuProgPryHorGou As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuProgPryOkresGou As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuKluczPrym As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuKluczPtolemeusz As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuKluczNaibod As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuKluczSolar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuProgPryFieldPlane As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuŁukProgresji As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuŁukStopnie As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuŁukUłamek As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTransfer4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMundo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuUstawieniaUzytkownika As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Timer3 is independent of Timer1, with its own Interval and Enabled state. Because both tick
    ''' on the UI thread, their handlers never run at the same moment.
    ''' </summary>
    Friend WithEvents Timer3 As System.Windows.Forms.Timer
    Friend WithEvents mnuPrzestrzen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuWedyjska As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuUstawWed As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDlaTrzechOsób As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTradycyjna As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuGwiazdy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuGwiazd38 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuGwiazd126 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPrecesja As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuGwiazdSfer As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuArabskie As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuArabskieRad As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuArabskieTab As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuArabskieTra As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPunktyArabskie As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuUrodzenieNocneTak As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuUrodzenieNocneNie As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFirdaria As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuGodzinyPlanetarne As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHoroskopWedyjski As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuNakshatryK As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuNakshatryS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTransfer5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuProfekcje As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSolProfek As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHorProfek As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAntiscia As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents imgPDF As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPokazGwiazdy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuExcel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents imgZodiak As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEdycja As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuWektorChwili As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuKontZegar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMundoskopTranzytowy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuListaKopii As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPersona As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPersonaKsiężyc As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPersonaMerkury As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPersonaWenus As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPersonaMars As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPersonaJowisz As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPersonaSaturn As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPersonaUran As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPersonaNeptun As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPersonaPluton As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuBarana As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuByka As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuBliźniat As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRaka As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuLwa As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPanny As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuWagi As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSkorpiona As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuStrzelca As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuKoziorożca As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuWodnika As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRyb As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDwazegary As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTattwyDzienne As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuZestaw6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTranzytydoDomów As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDomyLekkie As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDomyCiężkie As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMidTra As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMidDyr As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMidPro As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRetroPlanet As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSyzygia As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAnimodar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRektyfikacjaWłasna As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRektyfikacjaTradycyjna As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRektyfWłasna As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRektyfTradycyjna As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuProgSekPor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuZamienOsoby As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuZakres As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Separators only draw a dividing line. Their numbers are out of sequence in these
    ''' declarations, which has no effect, because placement comes from the collection each
    ''' separator is added to.
    ''' </summary>
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator14 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator15 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator16 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator20 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator21 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator17 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator19 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator18 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator22 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator23 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator24 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator25 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator26 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator27 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuBiorytmy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuBiorezonans As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuKluczRAMC361Sek As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuKluczArcRASek As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuKluczArcRATer As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuKluczRAMC361Ter As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuJonas As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuZegary As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuZegarAuto As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' This index asks GetDeviceCaps for the desktop's vertical size in physical pixels, which DPI
    ''' virtualization does not reduce. On a 1080-pixel-high screen at 125 percent scaling it
    ''' returns 1080, while a DPI-unaware process sees a logical height of 864.
    ''' </summary>
    Private Const DESKTOPVERTRES As Integer = 117
    ''' <summary>
    ''' This is the horizontal counterpart of the index above. Dividing its result by the logical
    ''' screen width gives the scaling factor; for example, 1920 divided by 1536 gives 1.25.
    ''' </summary>
    Private Const DESKTOPHORZRES As Integer = 118
    ''' <summary>
    ''' As a Byte, this field holds 0 to 255 and starts at 0. With VB's default integer checking,
    ''' storing 255 + 1 back into it throws OverflowException instead of wrapping to 0.
    ''' </summary>
    Private gwiazdyNum As Byte
    ''' <summary>
    ''' A Bitmap wraps unmanaged GDI+ memory, so the instance held here stays allocated until
    ''' Dispose is called on it or until it is collected after the field releases it. Assigning a
    ''' new Bitmap here does not dispose the previous one.
    ''' </summary>
    Private Obraz As Bitmap
    ''' <summary>
    ''' Both Boolean fields start as False when the form is constructed. They are Private, so only
    ''' this class can change them.
    ''' </summary>
    Private resi As Boolean
    Private acti As Boolean

    ''' <summary>
    ''' This is the BitBlt raster operation that copies the source rectangle to the destination
    ''' unchanged, replacing whatever pixels were there. It is Public, so other classes can pass it
    ''' to the Public BitBlt declared below.
    ''' </summary>
    Public Const SRCCOPY As Integer = &HCC0020
    ''' <summary>
    ''' Returns one integer property of the device whose context is passed in hdc, selected by
    ''' nIndex, such as the two resolution indices above. The context must stay valid for the
    ''' duration of the call. Being Private Shared, this declaration can be called only from this
    ''' class and needs no form instance.
    ''' </summary>
    <DllImport("gdi32.dll")> Private Shared Function GetDeviceCaps(
        ByVal hdc As IntPtr, ByVal nIndex As Integer) As Integer
    End Function
    ''' <summary>
    ''' Copies an nWidth by nHeight block from (nXSrc, nYSrc) in the source context to (nXDest,
    ''' nYDest) in the destination, using the raster operation in dwRop. For example, it can copy
    ''' 200 by 100 pixels from (0, 0) of a window to (10, 10) of a bitmap's context. It returns
    ''' False on failure, and because SetLastError is True, Marshal.GetLastWin32Error gives the
    ''' reason if it is read right after the call, before another native call overwrites it.
    ''' </summary>
    <DllImport("gdi32.dll", CharSet:=CharSet.Auto, SetLastError:=True)> Public Shared Function BitBlt(
        ByVal hdcDest As IntPtr, ByVal nXDest As Integer, ByVal nYDest As Integer, ByVal nWidth As Integer,
        ByVal nHeight As Integer, ByVal hdcSrc As IntPtr, ByVal nXSrc As Integer,
        ByVal nYSrc As Integer, ByVal dwRop As Integer) As Boolean
    End Function
    ''' <summary>
    ''' Returns a device context covering the entire window, including the title bar, menu and
    ''' borders, or IntPtr.Zero on failure. Each context obtained this way must be released with
    ''' ReleaseDC after use, or the process keeps consuming the limited pool of common device
    ''' contexts. The loader adds .dll to the library name when resolving it.
    ''' </summary>
    <DllImport("user32", CharSet:=CharSet.Auto, SetLastError:=True)> Public Shared Function GetWindowDC(ByVal hwnd As IntPtr) As IntPtr
    End Function

End Class
