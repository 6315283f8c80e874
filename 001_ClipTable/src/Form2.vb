Imports DLCoreEngine
Imports ClipTable.GalteZa.SQLLibConnectionSettings

Public Class Form2

    Public Sub New()
        InitializeComponent()
        ' The intro page is read from the Html folder beside the executable; if it is missing,
        ' ReadAllText throws and the form cannot be constructed.
        Dim introHtml As String = System.IO.File.ReadAllText(Application.StartupPath & "\html\ClipTableIntro.htm")
        HtmlPanel1.Text = introHtml
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        _msgBoxError("Argh!", "")
        _msgBoxWarning("About to Argh!", "")
        Dim result As MsgBoxResult = _msgBoxQuestion("Argh?", "")
        _msgBoxInfo(result.ToString, "")

    End Sub

    Private Sub _DWMHandleLoad()
        If Environment.OSVersion.Platform <> PlatformID.Win32NT Then Return ' dwmapi exists on Windows only
        ' The frame is extended only while composition is on, since extending it without
        ' composition has no glass to show.
        If DWM.DwmIsCompositionEnabled() Then
            Dim margins As New DWM.MARGINS()
            ' Only the top 50 pixels of the client area take the glass; zero on the other sides
            ' leaves those edges unchanged.
            margins.Top = 50
            margins.Left = 0
            margins.Right = 0
            margins.Bottom = 0
            ' Me.Handle already exists during Load, so this call does not create the window early.
            DWM.DwmExtendFrameIntoClientArea(Me.Handle, margins)
            Dim options As New DWM.WTA_OPTIONS()
            options.Flags = DWM.WTNCA_NODRAWCAPTION Or DWM.WTNCA_NODRAWICON
            options.Mask = DWM.WTNCA_NODRAWCAPTION Or DWM.WTNCA_NODRAWICON
            DWM.SetWindowThemeAttribute(Me.Handle, DWM.WindowThemeAttributeType.WTA_NONCLIENT, options, CUInt(Runtime.InteropServices.Marshal.SizeOf(options)))
        End If
    End Sub

    Private Sub Form2_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        _DWMHandleLoad()
    End Sub

End Class

Public Class DWM
    '    typedef enum _WINDOWTHEMEATTRIBUTETYPE
    '{
    '    WTA_NONCLIENT = 1,
    '}

    ' typedef struct _WTA_OPTIONS
    '{
    '    DWORD dwFlags;
    '    DWORD dwMask;
    '}

    ' WTNCA_NODRAWCAPTION    equ 00000001h
    ' WTNCA_NODRAWICON        equ 00000002h
    ' WTNCA_NOSYSMENU         equ 00000004h
    ' WTNCA_NOMIRRORHELP      equ 00000008h

    ' DwmIsCompositionEnabled()

#Region "'   8< EVENT ARGUMENTS"
    ''' <summary>
    ''' MARGINS structure (see MSDN)
    ''' </summary>
    Public Structure MARGINS
        ''' <summary>
        ''' Field order must stay Left, Right, Top, Bottom, because the structure is passed by
        ''' reference to dwmapi and read by position.
        ''' </summary>
        Dim Left As Integer
        Dim Right As Integer
        Dim Top As Integer
        Dim Bottom As Integer
    End Structure '#End structure MARGINS


    Public Enum WindowThemeAttributeType
        WTA_NONCLIENT = 1

    End Enum '#End WindowThemeAttributeType
    Public Const WTNCA_NODRAWCAPTION As UInt32 = &H1
    Public Const WTNCA_NODRAWICON As UInt32 = &H2
    Public Const WTNCA_NOSYSMENU As UInt32 = &H4
    Public Const WTNCA_NOMIRRORHELP As UInt32 = &H8

    ''' <summary>
    ''' Flags must come before Mask to match the native WTA_OPTIONS layout shown above.
    ''' </summary>
    Public Structure WTA_OPTIONS
        Dim Flags As UInt32

        Dim Mask As UInt32
    End Structure

    ''' <summary>
    ''' Sets the value of window theme non-client rendering attributes.
    ''' </summary>
    ''' <param name="attribute">Specifies the windows theme rendering attribute whose value is being set. </param>
    ''' <param name="options">Specifies a pointer to a WTA_OPTIONS structure that contains the new attribute value.</param>
    ''' <returns>If this function succeeds, it returns S_OK. Otherwise, it returns an HRESULT error code. </returns>
    ''' <remarks>This function is used to specify non-client attributes, which include: titlebar, caption text, system icon, sysmenu, or minimize/maximize/close buttons.</remarks>
    Public Declare Sub SetWindowThemeAttribute Lib "uxtheme.dll" ()

    ''' <summary>
    ''' With PreserveSig set to False, a failing HRESULT is raised as an exception instead of being
    ''' returned.
    ''' </summary>
    <Runtime.InteropServices.DllImport("uxtheme.dll", PreserveSig:=False)>
    Public Shared Sub SetWindowThemeAttribute(<Runtime.InteropServices.In()> ByVal hwnd As IntPtr, <Runtime.InteropServices.In()> ByVal eAttribute As WindowThemeAttributeType, <Runtime.InteropServices.In()> ByRef pvAttribute As WTA_OPTIONS, <Runtime.InteropServices.In()> ByVal cbAttribute As UInt32)
    End Sub

    ''' <summary>
    ''' Determines whether Desktop Window Manager Composition is enabled.
    ''' </summary>
    ''' <returns>If Desktop Window Manager Composition is enabled, return TRUE. Otherwise, FALSE.</returns>
    ''' <remarks>Returns TRUE, if two conditions are fulfilled: The Aero theme is active and AeroGlass is enabled in the personalization section of the Control Panel.</remarks>
    <Runtime.InteropServices.DllImport("dwmapi.dll", PreserveSig:=False)>
    Public Shared Function DwmIsCompositionEnabled() As Boolean
    End Function

    ''' <summary>
    ''' Extends (or stretches) the glass effect (for GDI) into the client area of the window.
    ''' </summary>
    ''' <param name="hWnd">Specifies a handle to the window for which the margins are provided.</param>
    ''' <param name="Margins">Specifies a pointer to a MARGINS structure (see below) that describes the margins.</param>
    ''' <remarks>Preparation for use: donnot erase background in OnPaintBackground (e.g.), either do all painting in OnPaint or fill unpainted areas with BLACK (other colors are not supported)</remarks>
    <Runtime.InteropServices.DllImport("dwmapi.dll", PreserveSig:=False)>
    Public Shared Sub DwmExtendFrameIntoClientArea(hWnd As IntPtr, ByRef Margins As MARGINS)

    End Sub
#End Region
End Class
