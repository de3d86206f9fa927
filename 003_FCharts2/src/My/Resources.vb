Namespace My.Resources

    ''' <summary>
    ''' The pictures the forms show. The image files are not part of this source, so each is a blank
    ''' placeholder of the size it is shown at, and the program icon is the system's.
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleName()> _
    Friend Module Resources
        ''' <summary>
        ''' Each property initialiser runs once, when the module is first used, so every read of a
        ''' property returns the same object rather than a new one.
        ''' </summary>
        Friend ReadOnly Property FCharts2 As Icon = SystemIcons.Application
        ''' <summary>
        ''' Pro is a single shared bitmap. frmCompanyDetails_Load gives it to five menu items as
        ''' their image, so all five hold this one instance, and disposing it through any of them
        ''' would affect the rest.
        ''' </summary>
        Friend ReadOnly Property Pro As Bitmap = New Bitmap(16, 16)
        ''' <summary>
        ''' A Bitmap made from a width and height alone uses the 32-bit ARGB pixel format with every
        ''' pixel zero, so each of these images draws as fully transparent at its stated size.
        ''' </summary>
        Friend ReadOnly Property CompanyDetails24 As Bitmap = New Bitmap(24, 24)
        Friend ReadOnly Property Drawing24 As Bitmap = New Bitmap(24, 24)
        Friend ReadOnly Property Help24 As Bitmap = New Bitmap(24, 24)
        Friend ReadOnly Property Holding24 As Bitmap = New Bitmap(24, 24)
        Friend ReadOnly Property Import24 As Bitmap = New Bitmap(24, 24)
        Friend ReadOnly Property Intraday24 As Bitmap = New Bitmap(24, 24)
        Friend ReadOnly Property ListView24 As Bitmap = New Bitmap(24, 24)
        Friend ReadOnly Property Scanner24 As Bitmap = New Bitmap(24, 24)
        Friend ReadOnly Property Settings24 As Bitmap = New Bitmap(24, 24)
        Friend ReadOnly Property TradeTester24 As Bitmap = New Bitmap(24, 24)
        Friend ReadOnly Property LineAPF As Bitmap = New Bitmap(16, 16)
        Friend ReadOnly Property LineArc As Bitmap = New Bitmap(16, 16)
        Friend ReadOnly Property LineCircle As Bitmap = New Bitmap(16, 16)
        Friend ReadOnly Property LineDelete As Bitmap = New Bitmap(16, 16)
        Friend ReadOnly Property LineEllipse As Bitmap = New Bitmap(16, 16)
        Friend ReadOnly Property LineFan As Bitmap = New Bitmap(16, 16)
        Friend ReadOnly Property LineHFib As Bitmap = New Bitmap(16, 16)
        Friend ReadOnly Property LineInf As Bitmap = New Bitmap(16, 16)
        Friend ReadOnly Property LineLSQR As Bitmap = New Bitmap(16, 16)
        Friend ReadOnly Property LineParallel As Bitmap = New Bitmap(16, 16)
        Friend ReadOnly Property LineParallelF As Bitmap = New Bitmap(16, 16)
        Friend ReadOnly Property LinePeak As Bitmap = New Bitmap(16, 16)
        Friend ReadOnly Property LineSquare As Bitmap = New Bitmap(16, 16)
        Friend ReadOnly Property LineStandard As Bitmap = New Bitmap(16, 16)
        Friend ReadOnly Property LineTargets As Bitmap = New Bitmap(16, 16)
        Friend ReadOnly Property LineText As Bitmap = New Bitmap(16, 16)
        Friend ReadOnly Property LineTrough As Bitmap = New Bitmap(16, 16)
        Friend ReadOnly Property LineVFib As Bitmap = New Bitmap(16, 16)
        Friend ReadOnly Property _1 As Bitmap = New Bitmap(16, 16)
        Friend ReadOnly Property _2 As Bitmap = New Bitmap(16, 16)
        Friend ReadOnly Property _3 As Bitmap = New Bitmap(16, 16)
        Friend ReadOnly Property _4 As Bitmap = New Bitmap(16, 16)
    End Module

End Namespace
