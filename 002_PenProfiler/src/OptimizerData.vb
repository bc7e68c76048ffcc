' Defines serializable data holders for the optimizer. OptmizerRequest carries the input
' parameters, OptmizerSolution one computed result, and OptmizerSaveConfigRequest bundles a
' request, an array of solutions and a save-type number. Every property is a plain pass-through to
' its field with no checks or derived values. Range limits therefore come only from the field
' types, and related fields (such as a byte form and a double form of the same factor) are never
' kept in step here. AdditionalInfo holds free-text location notes, and
' UnmatchedDbVersionException is a serializable exception type.
Option Strict Off
Option Explicit On

Imports ralroTix

''' <summary>
''' Serializable covers every field, so each field type, including the CloOutData elements, must
''' itself be serializable, or serialization throws SerializationException.
''' </summary>
<Serializable()>
Public Class OptmizerSolution
    Private iTypeCalculation As String '# ctune; cost; ctuneins
    Private iEconomic As Boolean
    Private iEfficient As Boolean
    Private iAvgPower As Byte '# Average power
    Private iCloConsumption As UInt16 '# Clo total consumption in kwh/hour
    Private iCloSaving As UInt16 '# clo total saving in kwh/hour
    Private iSaving As Double
    Private iEvvanixProductCode As String '# CPI reference code 
    Private iralroTixProductCode As String
    Private iKC02 As Double
    Private iNoCloConsumption As UInt16
    Private iOpticID As Byte
    Private iProductLineID As UInt16
    Private iTimestamp As DateTime
    Private iRealCloConsumption As Double
    Private iIDLang As String
    Private iLineName As String
    Private iStdFlux As Double
    Private iStdAvgPower As Double
    Private imyOutputData As CloOutData()
    Private iProductProfile As String
    Private iAlgRiferimento As String

    ''' <summary>
    ''' Get and Set pass the array reference itself, so the caller and this object share the same
    ''' elements.
    ''' </summary>
    Public Property myOutputData() As CloOutData()
        Get
            Return imyOutputData
        End Get
        Set
            imyOutputData = value
        End Set
    End Property

    ''' <summary>
    ''' Independent of CloSaving: this one is a Double, that one a UInt16, and setting one never
    ''' updates the other.
    ''' </summary>
    Public Property Saving() As Double
        Get
            Return iSaving
        End Get
        Set
            iSaving = value
        End Set
    End Property

    Public Property ProductProfile() As String
        Get
            Return iProductProfile
        End Get
        Set
            iProductProfile = value
        End Set
    End Property

    Public Property IDLang() As String
        Get
            Return iIDLang
        End Get
        Set
            iIDLang = value
        End Set
    End Property

    Public Property LineName() As String
        Get
            Return iLineName
        End Get
        Set
            iLineName = value
        End Set
    End Property

    Public Property StdFlux() As Double
        Get
            Return iStdFlux
        End Get
        Set
            iStdFlux = value
        End Set
    End Property

    Public Property StdAvgPower() As Double
        Get
            Return iStdAvgPower
        End Get
        Set
            iStdAvgPower = value
        End Set
    End Property

    Public Property TypeCalculation() As String
        Get
            Return iTypeCalculation
        End Get
        Set
            iTypeCalculation = value
        End Set
    End Property

    Public Property Economic() As Boolean
        Get
            Return iEconomic
        End Get
        Set
            iEconomic = value
        End Set
    End Property

    Public Property Efficient() As Boolean
        Get
            Return iEfficient
        End Get
        Set
            iEfficient = value
        End Set
    End Property

    ''' <summary>
    ''' A Byte holds 0 to 255; a wider numeric value converted into it, e.g. 300, raises
    ''' OverflowException at the assignment.
    ''' </summary>
    Public Property AvgPower() As Byte
        Get
            Return iAvgPower
        End Get
        Set
            iAvgPower = value
        End Set
    End Property

    ''' <summary>
    ''' Holds whole numbers from 0 to 65535. Under Option Strict Off, an assigned Double is rounded
    ''' (12.6 becomes 13), and a negative value raises OverflowException.
    ''' </summary>
    Public Property CloConsumption() As UInt16
        Get
            Return iCloConsumption
        End Get
        Set
            iCloConsumption = value
        End Set
    End Property

    Public Property CloSaving() As UInt16
        Get
            Return iCloSaving
        End Get
        Set
            iCloSaving = value
        End Set
    End Property

    Public Property EvvanixProductCode() As String
        Get
            Return iEvvanixProductCode
        End Get
        Set
            iEvvanixProductCode = value
        End Set
    End Property

    ''' <summary>
    ''' Kept apart from EvvanixProductCode; nothing in this class chooses between the two codes.
    ''' </summary>
    Public Property ralroTixProductCode() As String
        Get
            Return iralroTixProductCode
        End Get
        Set
            iralroTixProductCode = value
        End Set
    End Property

    Public Property KC02() As Double
        Get
            Return iKC02
        End Get
        Set
            iKC02 = value
        End Set
    End Property

    Public Property NoCloConsumption() As UInt16
        Get
            Return iNoCloConsumption
        End Get
        Set
            iNoCloConsumption = value
        End Set
    End Property

    Public Property ProductLineID() As UInt16
        Get
            Return iProductLineID
        End Get
        Set
            iProductLineID = value
        End Set
    End Property

    ''' <summary>
    ''' Held as a Byte here, while OptmizerRequest keeps OpticID as a String, so moving a value
    ''' between them needs a numeric conversion.
    ''' </summary>
    Public Property OpticID() As Byte
        Get
            Return iOpticID
        End Get
        Set
            iOpticID = value
        End Set
    End Property

    ''' <summary>
    ''' When never set, this is DateTime.MinValue, the default of the value type, not Nothing.
    ''' </summary>
    Public Property Timestamp() As DateTime
        Get
            Return iTimestamp
        End Get
        Set
            iTimestamp = value
        End Set
    End Property

    ''' <summary>
    ''' A Double, unlike the UInt16 CloConsumption, so fractional consumption is kept.
    ''' </summary>
    Public Property RealCloConsumption() As Double
        Get
            Return iRealCloConsumption
        End Get
        Set
            iRealCloConsumption = value
        End Set
    End Property

    Public Property AlgRiferimento() As String
        Get
            Return iAlgRiferimento
        End Get
        Set
            iAlgRiferimento = value
        End Set
    End Property
End Class

''' <summary>
''' Until assigned, TipoSave stays 0 and both OptmizerInput and Solution stay Nothing.
''' </summary>
<Serializable()>
Public Class OptmizerSaveConfigRequest
    Private iSolution() As OptmizerSolution
    Private iOptmizerInput As OptmizerRequest
    Private iTipoSave As Integer

    Public Property TipoSave() As Integer
        Get
            Return iTipoSave
        End Get
        Set
            iTipoSave = value
        End Set
    End Property
    Public Property OptmizerInput() As OptmizerRequest
        Get
            Return iOptmizerInput
        End Get
        Set
            iOptmizerInput = value
        End Set
    End Property
    ''' <summary>
    ''' The array is shared by reference with whoever sets or reads it.
    ''' </summary>
    Public Property Solution() As OptmizerSolution()
        Get
            Return iSolution
        End Get
        Set
            iSolution = value
        End Set
    End Property
End Class

''' <summary>
''' Repeats several names from OptmizerSolution, such as Economic, EvvanixProductCode, IDLang,
''' LineName, Saving, myOutputData and AlgRiferimento. Each is a separate field, and neither class
''' copies values to the other.
''' </summary>
<Serializable()>
Public Class OptmizerRequest
    Private iByteLLMF As Byte '# Byte correspondig to the LLMF
    Private iByteLMF As Byte '# Byte correspondig to LMF
    Private iByteLSF As Byte '# Byte correspondig to LSF
    Private iCPI As Boolean '# CPI configuration
    Private iDimmeration As Boolean '# TRUE = Dimmeration ON; False = dimm off
    Private iEconomic As Boolean '# true = efficent mode
    Private iEnec As Integer '# programmable power
    Private iEvvanix As Boolean '# Evvanix Selected
    Private iEvvanixProductCode As String '# CPI reference code 
    Private iFlux As UInt16 '# programmable flux
    Private iHDay As Byte '# in month
    Private iIsEmpty As Boolean '# is empty configuration 
    Private iLedLifeTime As Integer '# in hours
    Private iLLMF As Double '# light loss light factor %
    Private iLMF As Double '# lamp mortality factor  in years
    Private iLSF As Double '# Lumen survivor factor (1-LSF)% 
    Private iMF As Double '# maintaining factor %
    Private iOpticID As String
    Private iOpticDesc As String
    Private iProductCode As String '# cpi reference code
    Private iProductLines() As String
    Private iProjectName As String '# project name or configuration name
    Private iTAmb As SByte '# Temperatura ambiente
    Private iTColor As Integer
    Private iTColorDesc As String
    Private iYearMax As Byte '# in year
    Private iIDLang As String '# id language as on cpi
    Private iLineName As String '# default product line Name as on cpi
    Private imyOutputData As CloOutData()
    Private iAvgPowerStandard As Double
    Private iFluxStandard As Double
    Private itype_alg As String
    Private iSaving As Double
    Private imyProfileFile As ProfileFile ' standard firmware based profile file
    Private iMyMappoint As MappointFile
    Private idbVersion As Version
    Private ic02Constant As Double
    Private iMF_Anni As Int32
    Private iClassIllu As String
    Private iLines() As String
    Private iIndirizzo As String
    Private iAlgRiferimento As String

    Public Property myOutputData() As CloOutData()
        Get
            Return imyOutputData
        End Get
        Set
            imyOutputData = value
        End Set
    End Property

    Public Property LineName() As String
        Get
            Return iLineName
        End Get
        Set
            iLineName = value
        End Set
    End Property

    ''' <summary>
    ''' ByteLLMF, ByteLMF and ByteLSF are stored apart from the Double LLMF, LMF and LSF; setting
    ''' one form never changes the other, so callers must keep each pair consistent.
    ''' </summary>
    Public Property ByteLLMF() As Byte
        Get
            Return iByteLLMF
        End Get
        Set
            iByteLLMF = value
        End Set
    End Property

    Public Property ByteLMF() As Byte
        Get
            Return iByteLMF
        End Get
        Set
            iByteLMF = value
        End Set
    End Property

    Public Property ByteLSF() As Byte
        Get
            Return iByteLSF
        End Get
        Set
            iByteLSF = value
        End Set
    End Property

    Public Property CPI() As Boolean
        Get
            Return iCPI
        End Get
        Set
            iCPI = value
        End Set
    End Property

    Public Property Dimmeration() As Boolean
        Get
            Return iDimmeration
        End Get
        Set
            iDimmeration = value
        End Set
    End Property

    Public Property Economic() As Boolean
        Get
            Return iEconomic
        End Get
        Set
            iEconomic = value
        End Set
    End Property

    Public Property Enec() As Integer
        Get
            Return iEnec
        End Get
        Set
            iEnec = value
        End Set
    End Property

    Public Property Evvanix() As Boolean
        Get
            Return iEvvanix
        End Get
        Set
            iEvvanix = value
        End Set
    End Property

    Public Property EvvanixProductCode() As String
        Get
            Return iEvvanixProductCode
        End Get
        Set
            iEvvanixProductCode = value
        End Set
    End Property

    Public Property Flux() As UInt16
        Get
            Return iFlux
        End Get
        Set
            iFlux = value
        End Set
    End Property

    Public Property HDay() As Byte
        Get
            Return iHDay
        End Get
        Set
            iHDay = value
        End Set
    End Property

    ''' <summary>
    ''' A stored flag, not computed from the other fields: it stays False until set, even when every
    ''' other field is empty.
    ''' </summary>
    Public Property IsEmpty() As Boolean
        Get
            Return iIsEmpty
        End Get
        Set
            iIsEmpty = value
        End Set
    End Property

    Public Property LedLifeTime() As Integer
        Get
            Return iLedLifeTime
        End Get
        Set
            iLedLifeTime = value
        End Set
    End Property

    Public Property LLMF() As Double
        Get
            Return iLLMF
        End Get
        Set
            iLLMF = value
        End Set
    End Property

    Public Property LMF() As Double
        Get
            Return iLMF
        End Get
        Set
            iLMF = value
        End Set
    End Property

    Public Property LSF() As Double
        Get
            Return iLSF
        End Get
        Set
            iLSF = value
        End Set
    End Property

    Public Property MF() As Double
        Get
            Return iMF
        End Get
        Set
            iMF = value
        End Set
    End Property

    ''' <summary>
    ''' Kept as text; a consumer needing a number must convert it, and CByte on text outside 0 to
    ''' 255 raises OverflowException.
    ''' </summary>
    Public Property OpticID() As String
        Get
            Return iOpticID
        End Get
        Set
            iOpticID = value
        End Set
    End Property

    Public Property OpticDesc() As String
        Get
            Return iOpticDesc
        End Get
        Set
            iOpticDesc = value
        End Set
    End Property

    Public Property ProductCode() As String
        Get
            Return iProductCode
        End Get
        Set
            iProductCode = value
        End Set
    End Property

    ''' <summary>
    ''' ProductLines and Lines are two separate arrays, and the class does not relate them.
    ''' </summary>
    Public Property ProductLines() As String()
        Get
            Return iProductLines
        End Get
        Set
            iProductLines = value
        End Set
    End Property

    Public Property ProjectName() As String
        Get
            Return iProjectName
        End Get
        Set
            iProjectName = value
        End Set
    End Property

    ''' <summary>
    ''' SByte covers −128 to 127, so below-zero ambient temperatures fit, but a value such as 130
    ''' raises OverflowException on conversion.
    ''' </summary>
    Public Property TAmb() As SByte
        Get
            Return iTAmb
        End Get
        Set
            iTAmb = value
        End Set
    End Property

    ''' <summary>
    ''' TColor and TColorDesc are independent: one numeric, one text, with no sync between them.
    ''' </summary>
    Public Property TColor() As Integer
        Get
            Return iTColor
        End Get
        Set
            iTColor = value
        End Set
    End Property

    Public Property TColorDesc() As String
        Get
            Return iTColorDesc
        End Get
        Set
            iTColorDesc = value
        End Set
    End Property

    Public Property YearMax() As Byte
        Get
            Return iYearMax
        End Get
        Set
            iYearMax = value
        End Set
    End Property

    Public Property IDLang() As String
        Get
            Return iIDLang
        End Get
        Set
            iIDLang = value
        End Set
    End Property

    Public Property Saving() As Double
        Get
            Return iSaving
        End Get
        Set
            iSaving = value
        End Set
    End Property

    Public Property AvgPowerStandard() As Double
        Get
            Return iAvgPowerStandard
        End Get
        Set
            iAvgPowerStandard = value
        End Set
    End Property

    ''' <summary>
    ''' Separate from OptmizerSolution.KC02; nothing here copies one into the other.
    ''' </summary>
    Public Property c02Constant() As Double
        Get
            Return ic02Constant
        End Get
        Set
            ic02Constant = value
        End Set
    End Property

    Public Property type_alg() As String
        Get
            Return itype_alg
        End Get
        Set
            itype_alg = value
        End Set
    End Property

    ''' <summary>
    ''' Stored as given and included in the serialized graph, so ProfileFile and MappointFile must
    ''' be serializable for a request to serialize.
    ''' </summary>
    Public Property myProfileFile() As ProfileFile
        Get
            Return imyProfileFile
        End Get
        Set
            imyProfileFile = value
        End Set
    End Property

    Public Property MyMappoint() As MappointFile
        Get
            Return iMyMappoint
        End Get
        Set
            iMyMappoint = value
        End Set
    End Property

    ''' <summary>
    ''' System.Version is serializable; when unset this is Nothing.
    ''' </summary>
    Public Property dbVersion() As Version
        Get
            Return idbVersion
        End Get
        Set
            idbVersion = value
        End Set
    End Property

    Public Property FluxStandard() As Double
        Get
            Return iFluxStandard
        End Get
        Set
            iFluxStandard = value
        End Set
    End Property

    ''' <summary>
    ''' An Int32 held apart from the Double LMF; both are stored with no link between them.
    ''' </summary>
    Public Property MF_Anni() As Int32
        Get
            Return iMF_Anni
        End Get
        Set
            iMF_Anni = value
        End Set
    End Property

    Public Property ClassIllu() As String
        Get
            Return iClassIllu
        End Get
        Set
            iClassIllu = value
        End Set
    End Property

    Public Property Lines() As String()
        Get
            Return iLines
        End Get
        Set
            iLines = value
        End Set
    End Property

    Public Property Indirizzo() As String
        Get
            Return iIndirizzo
        End Get
        Set
            iIndirizzo = value
        End Set
    End Property

    Public Property AlgRiferimento() As String
        Get
            Return iAlgRiferimento
        End Get
        Set
            iAlgRiferimento = value
        End Set
    End Property
End Class

''' <summary>
''' Public fields with no constructor logic: a default value has all three strings Nothing until
''' Init runs.
''' </summary>
<Serializable()> Public Structure AdditionalInfo
    Public City As String
    Public Address As String
    Public Note As String
    ''' <summary>
    ''' Sets the fields of the instance it is called on; called on a copy, such as one returned by a
    ''' property, it leaves the original untouched.
    ''' </summary>
    Public Sub Init()
        City = ""
        Address = ""
        Note = ""
    End Sub
End Structure

''' <summary>
''' Marked Serializable so the exception can be serialized; the three public constructors mirror
''' those of Exception.
''' </summary>
<Serializable()> Public Class UnmatchedDbVersionException : Inherits Exception
    Sub New()
        MyBase.New()

    End Sub

    Sub New(ByVal message As String)
        MyBase.New(message)

    End Sub

    Sub New(ByVal message As String, ByVal ex As Exception)
        MyBase.New(message, ex)
    End Sub

    ''' <summary>
    ''' Needed to deserialize a Serializable exception; it restores the base Exception state and
    ''' adds no fields of its own.
    ''' </summary>
    Protected Sub New(ByVal info As Runtime.Serialization.SerializationInfo, ByVal context As Runtime.Serialization.StreamingContext)
        MyBase.New(info, context)

    End Sub

End Class
