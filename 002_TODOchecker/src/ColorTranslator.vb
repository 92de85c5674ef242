''' <summary>
''' The OLE colours of the settings. FromOle knows the Windows system colours (the high bit set and
''' the low byte the system colour's index), as Windows does and Mono does not; every other value,
''' and ToOle, are System.Drawing.ColorTranslator's.
''' </summary>
Public NotInheritable Class ColorTranslator
    Private Shared ReadOnly System_colors As Color() = {
        SystemColors.ScrollBar, SystemColors.Desktop, SystemColors.ActiveCaption, SystemColors.InactiveCaption,
        SystemColors.Menu, SystemColors.Window, SystemColors.WindowFrame, SystemColors.MenuText,
        SystemColors.WindowText, SystemColors.ActiveCaptionText, SystemColors.ActiveBorder, SystemColors.InactiveBorder,
        SystemColors.AppWorkspace, SystemColors.Highlight, SystemColors.HighlightText, SystemColors.Control,
        SystemColors.ControlDark, SystemColors.GrayText, SystemColors.ControlText, SystemColors.InactiveCaptionText,
        SystemColors.ControlLightLight, SystemColors.ControlDarkDark, SystemColors.ControlLight, SystemColors.InfoText,
        SystemColors.Info, Color.Empty, SystemColors.HotTrack, SystemColors.GradientActiveCaption,
        SystemColors.GradientInactiveCaption, SystemColors.MenuHighlight, SystemColors.MenuBar}

    Public Shared Function FromOle(ByVal oleColor As Integer) As Color
        If (oleColor And &HFFFFFF00) = &H80000000 AndAlso (oleColor And &HFF) < System_colors.Length Then
            Return System_colors(oleColor And &HFF)
        End If
        Return System.Drawing.ColorTranslator.FromOle(oleColor)
    End Function

    Public Shared Function ToOle(ByVal c As Color) As Integer
        Return System.Drawing.ColorTranslator.ToOle(c)
    End Function
End Class
