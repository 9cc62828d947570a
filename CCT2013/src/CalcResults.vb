''' <summary>
''' Holds one measure's energy results (baseline, proposed, standard, interactive and saved kW, kWh
''' and therms) plus incentive, early-retirement amounts, life data and flags, and moves them
''' between memory and a row of the Measure table through ADODB. CALC_RESULTS is a plain structure
''' of the persisted values, and CALC_RESULTS2 wraps one copy of it with separate saved, incentive,
''' early-retirement and life fields. Assigning BaseResults recomputes the three saved values, so
''' any override of SavedKW, SavedKWH or SavedTherms has to come after it. LoadMeasureResults takes
''' the early-retirement part out of the stored savings and incentive, and SaveMeasureResults adds
''' it back, so the in-memory figures hold only the regular portion. Most properties round on both
''' get and set: kW and therms to one decimal place, kWh to whole units.
''' </summary>
Public Module CalcResults
    ''' <summary>
    ''' Value type, so every assignment or property read hands over a separate copy; CALC_RESULTS2
    ''' keeps its own copy in m_BaseResults and changes its fields in place.
    ''' </summary>
    Public Structure CALC_RESULTS
        'these are the values that are actually saved in the database
        Dim dBaselineKW As Double
        Dim dBaselineKWH As Double
        Dim dBaselineTherms As Double
        ''' <summary>
        ''' The hour values are stored and returned unrounded, unlike the kW, kWh and therm fields.
        ''' </summary>
        Dim dBaselineHourMod As Double
        Dim dBaselineHourFL As Double
        Dim dProposedKW As Double
        Dim dProposedKWH As Double
        Dim dProposedTherms As Double
        Dim dProposedHourMod As Double
        Dim dProposedHourFL As Double

        'these are to be saved in the db, but not output directly on the report
        Dim dInteractiveKw As Double
        Dim dInteractiveKwh As Double
        Dim dInteractiveTherms As Double

        Dim dSavedKW As Double
        Dim dSavedKWh As Double
        Dim dSavedTherms As Double

        Dim iDefaultUsefulLife As Integer ' this should be set, but sometimes its not
        ''' <summary>
        ''' Held as a plain Boolean; loading sets it by testing a numeric column against zero, and
        ''' the HasDualBaseline property exposes it as a Boolean?.
        ''' </summary>
        Dim hasDualBaseline As Boolean
        Dim bIsDeerEligible As Boolean

        'Deer Savings and Standard values
        Dim dStandardKW As Double
        Dim dStandardKWH As Double
        Dim dStandardTherms As Double
        Dim dDEERKWSavings As Double

        ' used to keep track of which bonus category gets the bonus when the applicant gets the 
        ' information calculator available in AE
        Dim iMeasureBonusCategoryID As Integer ' Note: this is not a bit mask, it is an actual row ID from the measure bonus table
    End Structure

    ''' <summary>
    ''' Adds rounding properties, saved values derived from baseline and proposed, and load and save
    ''' against one Measure row to a CALC_RESULTS.
    ''' </summary>
    Public Class CALC_RESULTS2

        ''' <summary>
        ''' The class's own copy of the structure; most properties read and write its fields
        ''' directly, and SaveMeasureResults writes them to the row without further rounding.
        ''' </summary>
        Private m_BaseResults As New CALC_RESULTS

        'the following can be computed from the m_BaseResults
        Private m_SavedKW As Double
        ''' <summary>
        ''' After LoadMeasureResults on an early-retirement row this holds stored savings minus the
        ''' early-retirement kWh, and it can be negative until the getter clamps it.
        ''' </summary>
        Private m_SavedKWH As Double
        Private m_SavedTherms As Double
        ''' <summary>
        ''' Excludes the early-retirement bonus while in memory; SaveMeasureResults adds
        ''' m_EarlyRetirementBonus back when HasEarlyRetirement is set.
        ''' </summary>
        Private m_Incentive As Double

        ''' <summary>
        ''' The year and life fields are loaded and saved as they are, and neither ClearResults nor
        ''' CopyResults touches them.
        ''' </summary>
        Private m_YearBuilt As Integer
        Private m_YearRebuilt As Integer
        Private m_UsefulLife As Integer
        Private m_RemainingLife As Integer

        'these are determined from the value saved in measure.earlyretirement
        Private m_HasEarlyRetirement As Boolean
        Private m_HasUpstream As Boolean

        'These three can be computed from the m_EarlyRetirement data
        Private m_EarlyRetirementKWH As Double
        Private m_EarlyRetirementTherms As Double
        Private m_EarlyRetirementBonus As Double

        'Deer Savings and Standard values
        Private m_StandardKW As Double
        Private m_StandardKWH As Double
        Private m_StandardTherms As Double

        ''' <summary>
        ''' Filled from the Name column on load; SaveMeasureResults does not write it back.
        ''' </summary>
        Private m_ProjectName As String

        'these two are oddballs, thaey can't be computed from m_BaseResults, but can only be saved 
        'by SaveMeasureResults, but they can be restored
        Private m_HasDualBaseline As Boolean
        Private m_DefaultUsefulLife As Integer


        Private m_IsDEEREligible As Boolean
        Private m_DEERKWSavings As Double

        ' used to keep track of which bonus category gets the bonus when the applicant gets the 
        ' information calculator available in AE
        Private m_BonusCategoryID As Integer ' Note: this is not a bit mask, it is an actual row ID from the measure bonus table

        ''' <summary>
        ''' Zeroes the result values, savings, incentive, early-retirement amounts, interactive
        ''' effects and project name so a fresh calculation starts from zero; year, life and the
        ''' early-retirement and upstream flags keep their current values.
        ''' </summary>
        Public Sub ClearResults()
            'assume that every variable is set each time a report is filled out
            m_BaseResults.dBaselineKW = 0.0
            m_BaseResults.dBaselineKWH = 0.0
            m_BaseResults.dBaselineTherms = 0.0
            m_BaseResults.dBaselineHourFL = 0.0
            m_BaseResults.dBaselineHourMod = 0.0
            m_BaseResults.dProposedKW = 0.0
            m_BaseResults.dProposedKWH = 0.0
            m_BaseResults.dProposedTherms = 0.0
            m_BaseResults.dProposedHourFL = 0.0
            m_BaseResults.dProposedHourMod = 0.0

            m_SavedKW = 0.0
            m_SavedKWH = 0.0
            m_SavedTherms = 0.0
            m_Incentive = 0.0

            m_EarlyRetirementKWH = 0.0
            m_EarlyRetirementTherms = 0.0
            m_EarlyRetirementBonus = 0.0

            m_BaseResults.dStandardKW = 0.0
            m_BaseResults.dStandardKWH = 0.0
            m_BaseResults.dStandardTherms = 0.0

            m_ProjectName = ""

            m_BaseResults.dInteractiveKw = 0.0
            m_BaseResults.dInteractiveKwh = 0.0
            m_BaseResults.dInteractiveTherms = 0.0

            'NOTE: THESE TWO ARE NOT INITIALIZED...IF THIS IS A PROBLEM, FIX IT
            m_BaseResults.iDefaultUsefulLife = Nothing
            m_BaseResults.hasDualBaseline = Nothing

            ' these are newer, so need to check for nulls on load for database compatibility
            m_BaseResults.bIsDeerEligible = Nothing
            m_BaseResults.dDEERKWSavings = Nothing

            ' new for bonus calculations
            m_BaseResults.iMeasureBonusCategoryID = Nothing
        End Sub

        ''' <summary>
        ''' Copies from src every field that ClearResults resets, reading its private fields
        ''' directly so no getter rounding or clamping applies; year, life and the early-retirement
        ''' and upstream flags are not copied. src must not be Nothing, because its fields are read
        ''' straight away.
        ''' </summary>
        Public Sub CopyResults(ByVal src As CALC_RESULTS2)
            'Added as part of readjustment engine
            m_BaseResults.dBaselineKW = src.m_BaseResults.dBaselineKW
            m_BaseResults.dBaselineKWH = src.m_BaseResults.dBaselineKWH
            m_BaseResults.dBaselineTherms = src.m_BaseResults.dBaselineTherms
            m_BaseResults.dBaselineHourFL = src.m_BaseResults.dBaselineHourFL
            m_BaseResults.dBaselineHourMod = src.m_BaseResults.dBaselineHourMod
            m_BaseResults.dProposedKW = src.m_BaseResults.dProposedKW
            m_BaseResults.dProposedKWH = src.m_BaseResults.dProposedKWH
            m_BaseResults.dProposedTherms = src.m_BaseResults.dProposedTherms
            m_BaseResults.dProposedHourFL = src.m_BaseResults.dProposedHourFL
            m_BaseResults.dProposedHourMod = src.m_BaseResults.dProposedHourMod
            m_SavedKW = src.m_SavedKW
            m_SavedKWH = src.m_SavedKWH
            m_SavedTherms = src.m_SavedTherms
            m_Incentive = src.m_Incentive
            m_EarlyRetirementKWH = src.m_EarlyRetirementKWH
            m_EarlyRetirementTherms = src.m_EarlyRetirementTherms
            m_EarlyRetirementBonus = src.m_EarlyRetirementBonus
            m_BaseResults.dStandardKW = src.m_BaseResults.dStandardKW
            m_BaseResults.dStandardKWH = src.m_BaseResults.dStandardKWH
            m_BaseResults.dStandardTherms = src.m_BaseResults.dStandardTherms

            ' A String reference is assigned here, and strings are immutable, so later changes to
            ' either object's name do not affect the other.
            m_ProjectName = src.m_ProjectName

            m_BaseResults.dInteractiveKw = src.m_BaseResults.dInteractiveKw
            m_BaseResults.dInteractiveKwh = src.m_BaseResults.dInteractiveKwh
            m_BaseResults.dInteractiveTherms = src.m_BaseResults.dInteractiveTherms

            'NOTE: THESE TWO ARE NOT INITIALIZED...IF THIS IS A PROBLEM, FIX IT
            m_BaseResults.iDefaultUsefulLife = src.m_BaseResults.iDefaultUsefulLife
            m_BaseResults.hasDualBaseline = src.m_BaseResults.hasDualBaseline

            ' these are newer, so need to check for nulls on load for database compatibility
            m_BaseResults.bIsDeerEligible = src.m_BaseResults.bIsDeerEligible
            m_BaseResults.dDEERKWSavings = src.m_BaseResults.dDEERKWSavings

            'new for bonus calculations
            m_BaseResults.iMeasureBonusCategoryID = src.m_BaseResults.iMeasureBonusCategoryID
        End Sub

        Public Property ProjectName() As String
            Get
                Return m_ProjectName
            End Get
            Set(value As String)
                m_ProjectName = value
            End Set
        End Property

        ''' <summary>
        ''' Reading returns a copy of the structure, so changing a field on the returned value does
        ''' not change this object; assign the whole structure back through the setter instead.
        ''' </summary>
        Public Property BaseResults() As CALC_RESULTS
            Get
                Return m_BaseResults
            End Get
            Set(ByVal value As CALC_RESULTS)
                ' Replacing the structure also recomputes the three saved values as rounded
                ' baseline minus rounded proposed, floored at zero, which discards any earlier
                ' SavedKW, SavedKWH or SavedTherms assignment. Example: baseline 10.26 kW rounds
                ' to 10.3 and proposed 4.04 rounds to 4.0, giving 6.3 kW saved; baseline 1234.6
                ' kWh rounds to 1235 and proposed 1300.2 rounds to 1300, and the difference of -65
                ' becomes 0.
                m_BaseResults = value
                'assume these are always set after setting the base results
                m_SavedKW = Math.Max(0, Math.Round(m_BaseResults.dBaselineKW, 1) - Math.Round(m_BaseResults.dProposedKW, 1))
                ' kWh uses whole-unit rounding, and Math.Round by default rounds halves to the
                ' even neighbour, so 2.5 becomes 2 and 3.5 becomes 4.
                m_SavedKWH = Math.Max(0, Math.Round(m_BaseResults.dBaselineKWH) - Math.Round(m_BaseResults.dProposedKWH))
                m_SavedTherms = Math.Max(0, Math.Round(m_BaseResults.dBaselineTherms, 1) - Math.Round(m_BaseResults.dProposedTherms, 1))
            End Set
        End Property

        ''' <summary>
        ''' Setting a single baseline or proposed value rounds and stores it but does not recompute
        ''' the saved values; only the BaseResults setter does that.
        ''' </summary>
        Public Property BaselineKW() As Double
            Get
                ' Rounds again on read because LoadMeasureResults and the BaseResults setter store
                ' unrounded values.
                Return Math.Round((m_BaseResults.dBaselineKW), 1)
            End Get
            Set(ByVal value As Double)
                ' Stored already rounded, so a later save writes the rounded figure, while values
                ' that came in through BaseResults or a load go to the row unrounded.
                m_BaseResults.dBaselineKW = Math.Round(value, 1)
            End Set
        End Property

        Public Property BaselineKWH() As Double
            Get
                Return Math.Round(m_BaseResults.dBaselineKWH)
            End Get
            Set(ByVal value As Double)
                m_BaseResults.dBaselineKWH = Math.Round(value)
            End Set
        End Property

        Public Property BaselineTherms() As Double
            Get
                Return Math.Round(m_BaseResults.dBaselineTherms, 1)
            End Get
            Set(ByVal value As Double)
                m_BaseResults.dBaselineTherms = Math.Round(value, 1)
            End Set
        End Property

        Public Property BaselineHourMod() As Double
            Get
                Return m_BaseResults.dBaselineHourMod
            End Get
            Set(ByVal value As Double)
                m_BaseResults.dBaselineHourMod = value
            End Set
        End Property

        Public Property BaselineHourFL() As Double
            Get
                Return m_BaseResults.dBaselineHourFL
            End Get
            Set(ByVal value As Double)
                m_BaseResults.dBaselineHourFL = value
            End Set
        End Property

        Public Property ProposedKW() As Double
            Get
                Return Math.Round(m_BaseResults.dProposedKW, 1)
            End Get
            Set(ByVal value As Double)
                m_BaseResults.dProposedKW = Math.Round(value, 1)
            End Set
        End Property

        Public Property ProposedKWH() As Double
            Get
                Return Math.Round(m_BaseResults.dProposedKWH)
            End Get
            Set(ByVal value As Double)
                m_BaseResults.dProposedKWH = Math.Round(value)
            End Set
        End Property

        Public Property ProposedTherms() As Double
            Get
                Return Math.Round(m_BaseResults.dProposedTherms, 1)
            End Get
            Set(ByVal value As Double)
                m_BaseResults.dProposedTherms = Math.Round(value, 1)
            End Set
        End Property

        Public Property ProposedHourMod() As Double
            Get
                Return m_BaseResults.dProposedHourMod
            End Get
            Set(ByVal value As Double)
                m_BaseResults.dProposedHourMod = value
            End Set
        End Property

        Public Property ProposedHourFL() As Double
            Get
                Return m_BaseResults.dProposedHourFL
            End Get
            Set(ByVal value As Double)
                m_BaseResults.dProposedHourFL = value
            End Set
        End Property

        ''' <summary>
        ''' Clamped at zero and rounded to one decimal on both set and get, so an input of -0.4 is
        ''' stored as 0.
        ''' </summary>
        Public Property SavedKW() As Double
            Get
                Return Math.Round(Math.Max(0.0, m_SavedKW), 1)
            End Get
            Set(ByVal value As Double)
                m_SavedKW = Math.Round(Math.Max(0.0, value), 1)
            End Set
        End Property

        ''' <summary>
        ''' The clamp on read matters after LoadMeasureResults, which leaves m_SavedKWH negative
        ''' when the stored early-retirement kWh exceeds the stored total.
        ''' </summary>
        Public Property SavedKWH() As Double
            Get
                Return Math.Round(Math.Max(0.0, m_SavedKWH))
            End Get
            Set(ByVal value As Double)
                m_SavedKWH = Math.Round(Math.Max(0.0, value))
            End Set
        End Property

        Public Property SavedTherms() As Double
            Get
                Return Math.Round(Math.Max(0.0, m_SavedTherms), 1)
            End Get
            Set(ByVal value As Double)
                m_SavedTherms = Math.Round(Math.Max(0.0, value), 1)
            End Set
        End Property

        Public Property Incentive() As Double
            Get
                ' When bSCESuper is set and iDefaultUtility equals Utility.SCE, reads give zero
                ' whatever is stored; SaveMeasureResults applies the same test when it writes the
                ' Incentive column.
                If bSCESuper And iDefaultUtility = Utility.SCE Then
                    Return 0
                Else
                    Return m_Incentive
                End If
            End Get
            Set(ByVal value As Double)
                ' Negative amounts are floored at zero, and no rounding is applied.
                m_Incentive = Math.Max(0.0, value)
            End Set
        End Property

        Public Property YearBuilt() As Integer
            Get
                YearBuilt = m_YearBuilt
            End Get
            Set(ByVal value As Integer)
                m_YearBuilt = value
            End Set
        End Property

        Public Property YearRebuilt() As Integer
            Get
                YearRebuilt = m_YearRebuilt
            End Get
            Set(ByVal value As Integer)
                m_YearRebuilt = value
            End Set
        End Property

        Public Property UsefulLife() As Integer
            Get
                UsefulLife = m_UsefulLife
            End Get
            Set(ByVal value As Integer)
                m_UsefulLife = value
            End Set
        End Property

        Public Property RemainingLife() As Integer
            Get
                RemainingLife = m_RemainingLife
            End Get
            Set(ByVal value As Integer)
                m_RemainingLife = value
            End Set
        End Property

        ''' <summary>
        ''' Decides whether SaveMeasureResults folds the early-retirement kWh, therms and bonus into
        ''' the saved and incentive columns, and is written back as bit value 1 of the
        ''' EarlyRetirement column.
        ''' </summary>
        Public Property HasEarlyRetirement() As Boolean
            Get
                HasEarlyRetirement = m_HasEarlyRetirement
            End Get
            Set(ByVal value As Boolean)
                m_HasEarlyRetirement = value
            End Set
        End Property

        ''' <summary>
        ''' Written back as bit value 2 of the EarlyRetirement column; nothing else in this class
        ''' reads it.
        ''' </summary>
        Public Property HasUpstream() As Boolean
            Get
                HasUpstream = m_HasUpstream
            End Get
            Set(ByVal value As Boolean)
                m_HasUpstream = value
            End Set
        End Property

        ''' <summary>
        ''' Held apart from SavedKWH; SaveMeasureResults adds it to the saved kWh only when
        ''' HasEarlyRetirement is true.
        ''' </summary>
        Public Property EarlyRetirementKWH() As Double
            Get
                Return Math.Round(m_EarlyRetirementKWH)
            End Get
            Set(ByVal value As Double)
                m_EarlyRetirementKWH = Math.Round(value)
            End Set
        End Property

        Public Property EarlyRetirementTherms() As Double
            Get
                Return Math.Round(m_EarlyRetirementTherms, 1)
            End Get
            Set(ByVal value As Double)
                m_EarlyRetirementTherms = Math.Round(value, 1)
            End Set
        End Property

        ''' <summary>
        ''' Not rounded; it is added to the incentive on save for early-retirement measures.
        ''' </summary>
        Public Property EarlyRetirementBonus() As Double
            Get
                EarlyRetirementBonus = m_EarlyRetirementBonus
            End Get
            Set(ByVal value As Double)
                m_EarlyRetirementBonus = value
            End Set
        End Property

        ''' <summary>
        ''' The standard values go to and from the Standard columns and do not feed into the saved
        ''' values.
        ''' </summary>
        Public Property StandardKW() As Double
            Get
                Return Math.Round(m_BaseResults.dStandardKW, 1)
            End Get
            Set(ByVal value As Double)
                m_BaseResults.dStandardKW = Math.Round(value, 1)
            End Set
        End Property

        Public Property StandardKWH() As Double
            Get
                Return Math.Round(m_BaseResults.dStandardKWH)
            End Get
            Set(ByVal value As Double)
                m_BaseResults.dStandardKWH = Math.Round(value)
            End Set
        End Property

        Public Property StandardTherms() As Double
            Get
                Return Math.Round(m_BaseResults.dStandardTherms, 1)
            End Get
            Set(ByVal value As Double)
                m_BaseResults.dStandardTherms = Math.Round(value, 1)
            End Set
        End Property

        ''' <summary>
        ''' The interactive values go to and from the Interactive columns; nothing in this class
        ''' adds them into the saved values.
        ''' </summary>
        Public Property InteractiveEffectsKw() As Double
            Get
                Return Math.Round(m_BaseResults.dInteractiveKw, 1)
            End Get
            Set(ByVal value As Double)
                m_BaseResults.dInteractiveKw = Math.Round(value, 1)
            End Set
        End Property

        Public Property InteractiveEffectsKwh() As Double
            Get
                Return Math.Round(m_BaseResults.dInteractiveKwh)
            End Get
            Set(ByVal value As Double)
                m_BaseResults.dInteractiveKwh = Math.Round(value)
            End Set
        End Property

        Public Property InteractiveEffectsTherms() As Double
            Get
                Return Math.Round(m_BaseResults.dInteractiveTherms, 1)
            End Get
            Set(ByVal value As Double)
                m_BaseResults.dInteractiveTherms = Math.Round(value, 1)
            End Set
        End Property

        ''' <summary>
        ''' Exposed as Integer? although the structure field is a plain Integer, so a read always
        ''' yields a number, and 0 after ClearResults.
        ''' </summary>
        Public Property DefaultUsefulLife() As Integer?
            Get
                Return m_BaseResults.iDefaultUsefulLife
            End Get
            Set(ByVal value As Integer?)
                m_BaseResults.iDefaultUsefulLife = value
            End Set
        End Property

        Public Property HasDualBaseline() As Boolean?
            Get
                Return m_BaseResults.hasDualBaseline
            End Get
            Set(ByVal value As Boolean?)
                m_BaseResults.hasDualBaseline = value
            End Set
        End Property

        ''' <summary>
        ''' Rounded to one decimal like the other kW values; it is loaded through SafeCDbl along
        ''' with the other newer columns.
        ''' </summary>
        Public Property DEERKWSavings() As Double
            Get
                Return Math.Round(m_BaseResults.dDEERKWSavings, 1)
            End Get
            Set(ByVal value As Double)
                m_BaseResults.dDEERKWSavings = Math.Round(value, 1)
            End Set
        End Property

        Public Property IsDEEREligible() As Boolean
            Get
                Return m_BaseResults.bIsDeerEligible
            End Get
            Set(ByVal value As Boolean)
                m_BaseResults.bIsDeerEligible = value
            End Set
        End Property

        ''' <summary>
        ''' Holds a row ID that goes to and from the MeasureBonusCategoryID column unchanged.
        ''' </summary>
        Public Property MeasureBonusCategoryID() As Integer
            Get
                Return m_BaseResults.iMeasureBonusCategoryID
            End Get
            Set(ByVal value As Integer)
                m_BaseResults.iMeasureBonusCategoryID = value
            End Set
        End Property

        ''' <summary>
        ''' Reads the Measure row whose ID equals iID and overwrites this object's fields from it;
        ''' if no row matches, every field keeps its previous value. Column values are stored
        ''' without rounding, and the property getters round them later. iID is only read, even
        ''' though it is passed ByRef.
        ''' </summary>
        Public Sub LoadMeasureResults(ByRef iID As Short, ByVal CurDB As ADODB.Connection)
            Dim MeasRS As ADODB.Recordset
            Dim iEarlyRetirement As Integer

            MeasRS = New ADODB.Recordset
            ' Opens with the same cursor type and lock type as SaveMeasureResults.
            MeasRS.Open("SELECT * FROM Measure WHERE ID=" & iID, CurDB, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
            If Not MeasRS.EOF Then
                'Set the scalars
                m_ProjectName = MeasRS.Fields("Name").Value

                'taken from measureresults.setmeasure
                m_BaseResults.dBaselineKW = MeasRS.Fields("BaselineKW").Value
                m_BaseResults.dBaselineKWH = MeasRS.Fields("BaselineKWh").Value
                m_BaseResults.dBaselineTherms = MeasRS.Fields("BaselineTherm").Value
                m_BaseResults.dBaselineHourMod = MeasRS.Fields("BaselineHours").Value
                m_BaseResults.dBaselineHourFL = MeasRS.Fields("BaselineHoursFL").Value

                m_BaseResults.dProposedKW = MeasRS.Fields("ProposedKW").Value
                m_BaseResults.dProposedKWH = MeasRS.Fields("ProposedKWh").Value
                m_BaseResults.dProposedTherms = MeasRS.Fields("ProposedTherm").Value
                m_BaseResults.dProposedHourMod = MeasRS.Fields("ProposedHours").Value
                m_BaseResults.dProposedHourFL = MeasRS.Fields("ProposedHoursFL").Value

                'required because of the wierd early retirement accounting first kind of an old difference
                'between Adv. RF and FR, not sure why early retirement savings is stored separate from savings
                m_SavedKW = MeasRS.Fields("SavedKW").Value
                ' The stored savings and incentive include the early-retirement part, which is
                ' subtracted further down.
                m_SavedKWH = MeasRS.Fields("SavedKWh").Value
                m_SavedTherms = MeasRS.Fields("SavedTherm").Value
                m_Incentive = MeasRS.Fields("Incentive").Value

                m_YearBuilt = MeasRS.Fields("YearBuilt").Value
                m_YearRebuilt = MeasRS.Fields("YearRebuilt").Value

                m_UsefulLife = MeasRS.Fields("Life").Value
                m_RemainingLife = MeasRS.Fields("RemainingLife").Value

                'actually useful fields
                iEarlyRetirement = MeasRS.Fields("EarlyRetirement").Value
                m_BaseResults.dStandardKW = MeasRS.Fields("StandardKW").Value
                m_BaseResults.dStandardKWH = MeasRS.Fields("StandardKWh").Value
                m_BaseResults.dStandardTherms = MeasRS.Fields("StandardTherm").Value

                ' EarlyRetirement is a bit field in which bit value 1 marks early retirement and 2
                ' marks upstream, and any nonzero And result converts to True. Example: 3 sets
                ' both flags, 2 sets only HasUpstream, and 0 sets neither.
                m_HasEarlyRetirement = IIf(iEarlyRetirement And &H1, True, False)
                m_HasUpstream = IIf(iEarlyRetirement And &H2, True, False)

                If m_HasEarlyRetirement Then
                    ' Example: a row with SavedKWh 1500 and EarlyRetirementKWh 400 leaves
                    ' m_SavedKWH at 1100, and SaveMeasureResults later writes 1100 + 400 = 1500
                    ' back, so an unchanged object keeps the stored totals.
                    m_EarlyRetirementKWH = MeasRS.Fields("EarlyRetirementKWh").Value
                    m_EarlyRetirementTherms = MeasRS.Fields("EarlyRetirementTherm").Value
                    m_EarlyRetirementBonus = MeasRS.Fields("EarlyRetirementBonus").Value

                    'undo what the measureresults.setmeasure did (not sure why)
                    m_SavedKWH = m_SavedKWH - m_EarlyRetirementKWH
                    m_SavedTherms = m_SavedTherms - m_EarlyRetirementTherms
                    m_Incentive = m_Incentive - m_EarlyRetirementBonus
                Else
                    ' Without the early-retirement bit the three amounts are zeroed rather than
                    ' read, so values left from an earlier load do not carry into a later save.
                    m_EarlyRetirementKWH = 0
                    m_EarlyRetirementTherms = 0
                    m_EarlyRetirementBonus = 0
                End If
                'NOTE: There is no field for EarlyRetirementKwhHours

                m_BaseResults.dInteractiveKw = SafeCDbl(MeasRS.Fields("InteractiveKw"))
                ' The interactive columns and the ones after them are read through SafeCDbl rather
                ' than straight from Value like the fields above.
                m_BaseResults.dInteractiveKwh = SafeCDbl(MeasRS.Fields("InteractiveKwh"))
                m_BaseResults.dInteractiveTherms = SafeCDbl(MeasRS.Fields("InteractiveTherm"))

                'assume that we save it to db, note
                m_BaseResults.iDefaultUsefulLife = SafeCDbl(MeasRS.Fields("DefaultUsefulLife"))
                ' HasDualBaseline and DEEREligible come back as numbers and become True for any
                ' nonzero value.
                m_BaseResults.hasDualBaseline = SafeCDbl(MeasRS.Fields("HasDualBaseline")) <> 0

                m_BaseResults.bIsDeerEligible = SafeCDbl(MeasRS.Fields("DEEREligible")) <> 0
                m_BaseResults.dDEERKWSavings = SafeCDbl(MeasRS.Fields("DEERKWSavings"))
                m_BaseResults.iMeasureBonusCategoryID = SafeCDbl(MeasRS.Fields("MeasureBonusCategoryID"))
            End If
            ' The recordset is closed whether or not a row was found.
            MeasRS.Close()
        End Sub

        ''' <summary>
        ''' Writes this object's values into the existing Measure row with ID iID and commits them
        ''' with Update; if no row matches, nothing is written and no row is added. ProjectName is
        ''' not saved.
        ''' </summary>
        Public Sub SaveMeasureResults(ByRef iID As Short, ByVal CurDB As ADODB.Connection)
            Dim MeasRS As ADODB.Recordset

            MeasRS = New ADODB.Recordset
            MeasRS.Open("SELECT * FROM Measure WHERE ID=" & iID, CurDB, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
            If Not MeasRS.EOF Then
                'save the scalars
                'taken from measureresults.savemeasure
                MeasRS.Fields("BaselineKW").Value = m_BaseResults.dBaselineKW
                MeasRS.Fields("BaselineKWh").Value = m_BaseResults.dBaselineKWH
                MeasRS.Fields("BaselineTherm").Value = m_BaseResults.dBaselineTherms
                MeasRS.Fields("BaselineHours").Value = m_BaseResults.dBaselineHourMod
                MeasRS.Fields("BaselineHoursFL").Value = m_BaseResults.dBaselineHourFL

                MeasRS.Fields("ProposedKW").Value = m_BaseResults.dProposedKW
                MeasRS.Fields("ProposedKWh").Value = m_BaseResults.dProposedKWH
                MeasRS.Fields("ProposedTherm").Value = m_BaseResults.dProposedTherms
                MeasRS.Fields("ProposedHours").Value = m_BaseResults.dProposedHourMod
                MeasRS.Fields("ProposedHoursFL").Value = m_BaseResults.dProposedHourFL

                ' SavedKW goes through its rounding, zero-clamping getter, while the baseline,
                ' proposed and standard values go out exactly as they are held in the structure.
                MeasRS.Fields("SavedKW").Value = Math.Max(0.0, SavedKW)
                MeasRS.Fields("StandardKW").Value = m_BaseResults.dStandardKW '+ added 2/22/05
                MeasRS.Fields("StandardKWh").Value = m_BaseResults.dStandardKWH '+ added 2/22/05
                MeasRS.Fields("StandardTherm").Value = m_BaseResults.dStandardTherms '+ added 2/22/05

                'SavedKWh: Savings KWh (Includes Early Retirement KWh for early retirement) 
                'Incentive: Modified Rebate Amount (Modified Early Retirement Bonus if it is early retirement measure)
                'EarlyRetirement: Early Retirement KWh (Blank for non early retirement measure)
                'EarlyRetirementTherm: Early Retirement Therm (Blank for non early retirement measure)
                'EarlyRetirementBonus: Modified Early Retirement

                If m_HasEarlyRetirement Then
                    ' Folds the early-retirement amounts back into the totals, restoring the
                    ' layout that LoadMeasureResults took apart; each sum is clamped at zero.
                    MeasRS.Fields("SavedKWh").Value = Math.Max(0.0, SavedKWH + m_EarlyRetirementKWH)
                    MeasRS.Fields("SavedTherm").Value = Math.Max(0.0, SavedTherms + m_EarlyRetirementTherms)

                    'ensure that if this is a FR measure we reset incentive back to zero
                    MeasRS.Fields("Incentive").Value = IIf(bSCESuper And iDefaultUtility = Utility.SCE, 0, Math.Max(0.0, m_Incentive + m_EarlyRetirementBonus))
                    MeasRS.Fields("EarlyRetirementKWh").Value = m_EarlyRetirementKWH
                    MeasRS.Fields("EarlyRetirementTherm").Value = m_EarlyRetirementTherms
                    MeasRS.Fields("EarlyRetirementBonus").Value = m_EarlyRetirementBonus
                Else
                    MeasRS.Fields("SavedKWh").Value = Math.Max(0.0, SavedKWH)
                    MeasRS.Fields("SavedTherm").Value = Math.Max(0.0, SavedTherms)
                    ' The same Incentive rule as in the early-retirement branch, but with no bonus
                    ' added.
                    MeasRS.Fields("Incentive").Value = IIf(bSCESuper And iDefaultUtility = Utility.SCE, 0, Math.Max(0.0, m_Incentive))

                    ' The early-retirement columns are zeroed for measures without early
                    ' retirement, whatever the in-memory amounts hold.
                    MeasRS.Fields("EarlyRetirementKWh").Value = 0
                    MeasRS.Fields("EarlyRetirementTherm").Value = 0
                    MeasRS.Fields("EarlyRetirementBonus").Value = 0
                End If

                ' Rebuilds the bit field from the two flags, giving 1 + 2 = 3 when both are set;
                ' any other bits the column held before are not kept.
                MeasRS.Fields("EarlyRetirement").Value = IIf(m_HasEarlyRetirement, 1, 0) + IIf(m_HasUpstream, 2, 0)

                MeasRS.Fields("YearBuilt").Value = m_YearBuilt
                MeasRS.Fields("YearRebuilt").Value = m_YearRebuilt

                ' A zero useful life leaves the existing Life column as it is instead of
                ' overwriting it with 0.
                If m_UsefulLife <> 0 Then MeasRS.Fields("Life").Value = m_UsefulLife

                MeasRS.Fields("RemainingLife").Value = m_RemainingLife

                MeasRS.Fields("InteractiveKw").Value = m_BaseResults.dInteractiveKw
                MeasRS.Fields("InteractiveKwh").Value = m_BaseResults.dInteractiveKwh
                MeasRS.Fields("InteractiveTherm").Value = m_BaseResults.dInteractiveTherms
                ' Written from the structure, so after ClearResults these go out as 0 and False.
                MeasRS.Fields("DefaultUsefulLife").Value = m_BaseResults.iDefaultUsefulLife
                MeasRS.Fields("HasDualBaseline").Value = m_BaseResults.hasDualBaseline

                MeasRS.Fields("DEEREligible").Value = m_BaseResults.bIsDeerEligible
                MeasRS.Fields("DEERKWSavings").Value = m_BaseResults.dDEERKWSavings

                'maybe this should only have been updated if a new measure was selected, but I can't really tell. 
                MeasRS.Fields("MeasureBonusCategoryID").Value = m_BaseResults.iMeasureBonusCategoryID

                ' Update commits the edited row; with optimistic locking the row is locked only
                ' during this call.
                MeasRS.Update()
            End If
            MeasRS.Close()
        End Sub
    End Class
End Module
