Imports FormulaGuide.Comm
Imports Excel = Microsoft.Office.Interop.Excel

Namespace FormulaGuide
Module EnFast
    ''' <summary>
    ''' Pairs the fast and reset calls: it is set once settings are saved and cleared once they are
    ''' restored, so a second fast call cannot overwrite the saved originals with the already-manual
    ''' values.
    ''' </summary>
    Private m_bSaved As Boolean = False
    Private screenUpdateState As Boolean
    Private statusBarState As Boolean
    ''' <summary>
    ''' Held as Object so whatever Calculation returned can be written back unchanged.
    ''' </summary>
    Private calcState As Object
    Private eventsState As Boolean
    Private displayPageBreakState As Boolean
    Public Sub AppSetting_Fast()
        ' With On Error Resume Next a failing property read or write is skipped, and the flag is
        ' still set.
        On Error Resume Next
        If m_bSaved = True Then Exit Sub
        With GLB.xlApp
            calcState = .Calculation
            eventsState = .EnableEvents()
            .Calculation = Excel.XlCalculation.xlCalculationManual
            .EnableEvents = False
        End With
        m_bSaved = True

    End Sub

    Public Sub AppSetting_Reset()
        On Error Resume Next
        If m_bSaved = False Then Exit Sub
        With GLB.xlApp
            .Calculation = calcState
            .EnableEvents = eventsState
        End With
        m_bSaved = False

    End Sub
    Public Sub AppAlert_Fast()
        With GLB.xlApp
            ' The previous alert setting is not saved; the reset below always sets True.
            .DisplayAlerts = False
        End With

    End Sub
    Public Sub AppAlert_Reset()
        With GLB.xlApp
            .DisplayAlerts = True
        End With

    End Sub
End Module
End Namespace
