' Part of the main form: holds its button, label and update-manager fields, exposes the diff,
' delta and mappoint arrays as read-only properties, and guards the config-modified flag with a
' setter that honours modificationEnabled. PhaseGo steps a phase sequence through TimerPhase, and
' InitData clears the profile, mappoint and configuration state that these properties and the rest
' of the class read.
Option Strict Off
Option Explicit On
Imports System
Imports System.Threading
Imports System.Web
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.ComponentModel
Imports System.Security.Cryptography
Imports Microsoft.Win32

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    Private WithEvents withProductCodeButton As Button
    Private WithEvents noProductCodeButton As Button
    Private WithEvents newConfigurationHeaderLabel As Label
    Private WithEvents penButton As Button
    Private WithEvents cloMenuWebButton As Button

    ' this variable prevents concurrent access to
    ' cloConfig, cloConfigEff, cpiConfig, cpiConfigEff and cloSetupState
    Private WithEvents updateManager As QuanorexUpdateManager

#Region "Properties"

    Public ReadOnly Property Diff() As UInt16()
        Get
            ' Returns the array reference itself, so callers can change its elements but cannot
            ' replace the array.
            Return _diff
        End Get
    End Property

    Public ReadOnly Property Deltas() As UInt16()
        Get
            Return _deltas
        End Get
    End Property

    Private Property ConfigModified() As Boolean
        Get
            Return _configModified
        End Get
        Set(ByVal value As Boolean)
            ' True is stored only while modificationEnabled is set; otherwise the flag keeps its
            ' current value. False always clears it.
            If value Then
                If modificationEnabled Then
                    _configModified = True

                    ' removed: a manual modification should be kept by default,
                    ' even for an unmatched DB
                    ' KPB 4909/IT/CMS: this choice allows the user to configure the
                    ' dimming profile with a different DB when saved profile is inconsistent
                    If unmatchedDb And
                       (mode = ralroTix.UsbPenProfiler.ConfigType.CLO Or
                        mode = ralroTix.UsbPenProfiler.ConfigType.PROFILED_CLO) Then

                        ' In CLO or PROFILED_CLO mode, a manual edit also clears the
                        ' unmatched-database flag, so the edit is kept.
                        SetDbUnmatchedFlag(False)
                    End If
                End If
            Else
                _configModified = False
            End If
        End Set
    End Property

#End Region

    ' to make these  available in WizardForm ...
    Public ReadOnly Property GetMyMappoint() As ralroTix.MappointFile
        Get
            Return MyMappoint
        End Get
    End Property

    Public ReadOnly Property GetMyDiff() As UInt16()
        Get
            Return MyDiff
        End Get
    End Property

    Public ReadOnly Property GetMyDeltaFromSunset() As UInt16()
        Get
            Return MyDeltaFromSunset
        End Get
    End Property

    Private Sub PhaseGo(ByVal p As EnumPhase)
        ' Disabling before setting Interval and then re-enabling starts a fresh countdown from
        ' this call.
        TimerPhase.Enabled = False
        Dim nextEvent As Int32
        ' PHASE_REPEAT is never stored in PhaseLast. After PhaseGo(A) and then
        ' PhaseGo(PHASE_REPEAT), Phase is A again, and the wait is RELOAD_REPEAT instead of 1.
        If p = EnumPhase.PHASE_REPEAT Then
            Phase = PhaseLast
            nextEvent = CInt(RELOAD_REPEAT)
        Else
            Phase = p
            PhaseLast = p
            nextEvent = 1
        End If
        TimerPhase.Interval = nextEvent
        TimerPhase.Enabled = True
    End Sub

    Private Sub InitData()
        ' Gives four elements, indices 0 to 3, and discards the earlier contents.
        ReDim Myprofiles(3)
        MyMappoint = Nothing
        MyDeltaFromSunset = Nothing
        MyDiff = Nothing
        ' Both the edited and the Eff copies are cleared.
        Me.cloConfig = Nothing
        Me.cpiConfig = Nothing
        Me.cpiBasicConfig = Nothing
        Me.cloConfigEff = Nothing
        Me.cpiConfigEff = Nothing
        Me.cpiBasicConfigEff = Nothing
    End Sub

End Class
