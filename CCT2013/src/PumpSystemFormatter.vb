Option Explicit On

''' <summary>
''' Maps the pump-system enums to display labels and back. Used as a format provider: a value
''' formatted with a format string starting with "Enum" gets its label, and any other format string
''' falls through to normal formatting. Labels in Format and Parse must stay identical, since Parse
''' only accepts the exact strings Format produces.
''' </summary>
Public Class PumpSystemFormatter
    Implements IFormatProvider
    Implements ICustomFormatter

    ''' <summary>
    ''' Returns this object only when asked for ICustomFormatter, so composite formatting sends each
    ''' argument to Format below. Any other request gets Nothing, and the framework then uses its
    ''' own default for that type.
    ''' </summary>
    Public Function GetFormat(ByVal formatType As Type) As Object Implements System.IFormatProvider.GetFormat
        ' Type objects are unique per type at run time, so Is works as an equality test here. Only
        ' the exact ICustomFormatter type matches; requests such as NumberFormatInfo or
        ' DateTimeFormatInfo take the Else branch.
        If formatType Is GetType(ICustomFormatter) Then
            ' The class has no fields, so one instance can act as both provider and formatter and
            ' needs no setup before it is passed to String.Format.
            Return Me
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Example: String.Format(New PumpSystemFormatter(), "{0:Enum}",
    ''' PumpSystemSite.PumpConfigurations.SERIES) gives "Series". A plain "{0}" placeholder passes
    ''' formatStr as Nothing, so it takes the normal path below instead.
    ''' </summary>
    Public Function Format(ByVal formatStr As String, ByVal arg As Object,
                           ByVal formatProvider As System.IFormatProvider) As String _
                                                   Implements System.ICustomFormatter.Format

        ' The "Enum" prefix is checked after trimming, so " Enum" also selects labels. Other
        ' format strings keep their usual meaning. Because GetFormat gives nothing for number or
        ' date formats, IFormattable values fall back to the current culture.
        If formatStr Is Nothing OrElse Not formatStr.Trim.StartsWith("Enum") Then
            ' Enums implement IFormattable, so an enum under a non-Enum format lands here and
            ' prints its member name. For example, "{0}" with SERIES gives "SERIES" rather than
            ' "Series".
            If TypeOf arg Is IFormattable Then
                ' When formatStr is Nothing, IFormattable.ToString uses the general format, so a
                ' Double 1234.5 prints "1234.5". With "{0:N0}" the same value gets group
                ' separators from the current culture.
                Return (DirectCast(arg, IFormattable)).ToString(formatStr, formatProvider)
            ElseIf arg Is Nothing Then
                ' A Nothing argument prints as an empty string instead of failing on the ToString
                ' call below.
                Return String.Empty
            Else
                ' Values that lack IFormattable, such as strings, land here, and formatStr is
                ' ignored for them.
                Return arg.ToString
            End If
        End If

        ' Each branch tests the exact enum type. Enums with the same member names in different
        ' classes each need their own branch: ControlTypes of PumpSystem and PumpSystemSite, and
        ' ControlParameters of PumpSystemSite and PumpSystemVSD. A value of an enum not listed
        ' here, or a member without a Case, makes Format return Nothing rather than a name.
        If TypeOf arg Is PumpSystem.PumpTypes Then
            ' The test is on the boxed type, not the numeric value. So "{0:Enum}" with a plain
            ' Integer such as 3 matches no branch and returns Nothing, even if 3 is a valid member
            ' value of some enum.
            Select Case CType(arg, PumpSystem.PumpTypes)
                Case PumpSystem.PumpTypes.POSITIVE_DISPLACEMENT
                    Return "Positive Displacement"
                Case PumpSystem.PumpTypes.CENTRIF_END_SUCTION_SLURRY
                    Return "End Suction Slurry"
                Case PumpSystem.PumpTypes.CENTRIF_END_SUCTION_SEWAGE
                    Return "End Suction Sewage"
                Case PumpSystem.PumpTypes.CENTRIF_END_SUCTION_STOCK
                    Return "End Suction Stock"
                Case PumpSystem.PumpTypes.CENTRIF_API_DOUBLE_SUCTION
                    Return "API Double Suction"
                Case PumpSystem.PumpTypes.CENTRIF_MULTISTAGE_BOILER_FEED
                    Return "Multistage Boiler Feed"
                Case PumpSystem.PumpTypes.CENTRIF_END_SUCTION_ANSI_API
                    Return "End Suction ANSI/API"
                ' Labels drop the CENTRIF_ prefix and change the wording, so they cannot be built
                ' from member names. Each label must be written out here and repeated exactly in
                ' Parse.
                Case PumpSystem.PumpTypes.CENTRIF_AXIAL_FLOW
                    Return "Axial Flow"
                Case PumpSystem.PumpTypes.CENTRIF_DOUBLE_SUCTION
                    Return "Double Suction"
                Case PumpSystem.PumpTypes.CENTRIF_VERTICAL_TURBINE
                    Return "Vertical Turbine"
                Case PumpSystem.PumpTypes.CENTRIF_LARGE_END_SUCTION
                    Return "Large End Suction"
            End Select
        ElseIf TypeOf arg Is PumpSystem.ControlTypes Then
            ' These five labels match PumpSystemSite.ControlTypes word for word, so a label on its
            ' own does not show which enum it came from. Parse needs its enumType argument to
            ' choose.
            Select Case CType(arg, PumpSystem.ControlTypes)
                Case PumpSystem.ControlTypes.ON_OFF
                    Return "On/Off"
                Case PumpSystem.ControlTypes.RECIRC
                    Return "Recirculating"
                Case PumpSystem.ControlTypes.NO_CONTROL
                    Return "No Control"
                Case PumpSystem.ControlTypes.THROTTLING
                    Return "Throttling"
                Case PumpSystem.ControlTypes.VSD
                    Return "VSD"
            End Select
        ElseIf TypeOf arg Is PumpSystemMeasure.OperatingUnits Then
            ' Only DAILY and YEARLY have labels. Any other value of this enum, such as an integer
            ' cast to it, reaches no Return and gives Nothing.
            Select Case CType(arg, PumpSystemMeasure.OperatingUnits)
                Case PumpSystemMeasure.OperatingUnits.DAILY
                    Return "Daily"
                Case PumpSystemMeasure.OperatingUnits.YEARLY
                    Return "Yearly"
            End Select
        ElseIf TypeOf arg Is PumpSystemReplacement.ReplacementTypes Then
            Select Case CType(arg, PumpSystemReplacement.ReplacementTypes)
                Case PumpSystemReplacement.ReplacementTypes.PUMP
                    ' Labels here add words that the member names lack: PUMP shows as "Pump Only"
                    ' and MOTOR as "Motor Only". Parse expects these longer forms.
                    Return "Pump Only"
                Case PumpSystemReplacement.ReplacementTypes.MOTOR
                    Return "Motor Only"
                Case PumpSystemReplacement.ReplacementTypes.PUMP_AND_MOTOR
                    Return "Pump And Motor"
                Case PumpSystemReplacement.ReplacementTypes.LEAVE_ALONE
                    Return "Leave Alone"
                Case PumpSystemReplacement.ReplacementTypes.REMOVE
                    Return "Remove"
            End Select
        ElseIf TypeOf arg Is PumpSystemSite.PumpingSystemTypes Then
            Select Case CType(arg, PumpSystemSite.PumpingSystemTypes)
                ' Same label as PumpTypes.POSITIVE_DISPLACEMENT. On the way back only the enumType
                ' passed to Parse tells them apart.
                Case PumpSystemSite.PumpingSystemTypes.POSITIVE_DISPLACEMENT
                    Return "Positive Displacement"
                Case PumpSystemSite.PumpingSystemTypes.CENTRIFUGAL
                    Return "Centrifugal"
            End Select
        ElseIf TypeOf arg Is PumpSystemSite.PumpConfigurations Then
            Select Case CType(arg, PumpSystemSite.PumpConfigurations)
                Case PumpSystemSite.PumpConfigurations.PARALLEL
                    Return "Parallel"
                Case PumpSystemSite.PumpConfigurations.SERIES
                    Return "Series"
            End Select
        ElseIf TypeOf arg Is PumpSystemSite.ControlTypes Then
            Select Case CType(arg, PumpSystemSite.ControlTypes)
                Case PumpSystemSite.ControlTypes.ON_OFF
                    Return "On/Off"
                Case PumpSystemSite.ControlTypes.RECIRC
                    Return "Recirculating"
                Case PumpSystemSite.ControlTypes.NO_CONTROL
                    Return "No Control"
                Case PumpSystemSite.ControlTypes.THROTTLING
                    Return "Throttling"
                Case PumpSystemSite.ControlTypes.VSD
                    Return "VSD"
            End Select
        ElseIf TypeOf arg Is PumpSystemSite.ControlParameters Then
            Select Case CType(arg, PumpSystemSite.ControlParameters)
                Case PumpSystemSite.ControlParameters.FLOW
                    Return "Flow"
                Case PumpSystemSite.ControlParameters.PRESSURE
                    Return "Pressure"
            End Select
        ElseIf TypeOf arg Is PumpSystemVSD.ControlParameters Then
            Select Case CType(arg, PumpSystemVSD.ControlParameters)
                Case PumpSystemVSD.ControlParameters.FLOW
                    Return "Flow"
                Case PumpSystemVSD.ControlParameters.PRESSURE
                    Return "Pressure"
            End Select
        ElseIf TypeOf arg Is PumpSystem.PumpCurveTypes Then
            Select Case CType(arg, PumpSystem.PumpCurveTypes)
                Case PumpSystem.PumpCurveTypes.COMPUTERGENERATED
                    ' The label splits the one-word member name COMPUTERGENERATED into "Computer
                    ' Generated". Parse must receive that exact text to give the member back.
                    Return "Computer Generated"
                Case PumpSystem.PumpCurveTypes.USERDEFINED
                    Return "User Defined"
            End Select
        ElseIf TypeOf arg Is PumpSystemSite.PumpingApplications Then
            ' Labels use title case with spaces, e.g. INDUSTRIAL_PROCESS shows as "Industrial
            ' Process". They mirror the Case list for this enum in Parse one for one.
            Select Case CType(arg, PumpSystemSite.PumpingApplications)
                Case PumpSystemSite.PumpingApplications.AGRICULTURAL
                    Return "Agricultural"
                Case PumpSystemSite.PumpingApplications.INDUSTRIAL_PROCESS
                    Return "Industrial Process"
                Case PumpSystemSite.PumpingApplications.SPACE_COOLING
                    Return "Space Cooling"
                Case PumpSystemSite.PumpingApplications.SPACE_HEATING
                    Return "Space Heating"
                Case PumpSystemSite.PumpingApplications.OTHER
                    Return "Other"
            End Select
        End If
    End Function

    ''' <summary>
    ''' Turns a label back into a member of enumType. The value must equal one of the Format labels,
    ''' and nothing is trimmed, so "Daily " does not match "Daily". An unknown label or an unlisted
    ''' enumType returns Nothing. Callers must check for that, because converting Nothing to an enum
    ''' with CType silently gives its zero value.
    ''' </summary>
    Public Shared Function Parse(ByVal enumType As Type, ByVal value As String) As Object
        ' Example: Parse(GetType(PumpSystemMeasure.OperatingUnits), "Yearly") returns YEARLY boxed
        ' as Object, so callers cast it with CType or DirectCast. The check uses Is on Type
        ' objects, so passing GetType(Integer) or GetType([Enum]) matches no branch.
        If enumType Is GetType(PumpSystem.PumpTypes) Then
            ' A value of Nothing matches none of the Case labels, so it also returns Nothing.
            Select Case value
                Case "Positive Displacement"
                    Return PumpSystem.PumpTypes.POSITIVE_DISPLACEMENT
                Case "End Suction Slurry"
                    Return PumpSystem.PumpTypes.CENTRIF_END_SUCTION_SLURRY
                Case "End Suction Sewage"
                    Return PumpSystem.PumpTypes.CENTRIF_END_SUCTION_SEWAGE
                Case "End Suction Stock"
                    Return PumpSystem.PumpTypes.CENTRIF_END_SUCTION_STOCK
                Case "API Double Suction"
                    Return PumpSystem.PumpTypes.CENTRIF_API_DOUBLE_SUCTION
                Case "Multistage Boiler Feed"
                    Return PumpSystem.PumpTypes.CENTRIF_MULTISTAGE_BOILER_FEED
                Case "End Suction ANSI/API"
                    Return PumpSystem.PumpTypes.CENTRIF_END_SUCTION_ANSI_API
                Case "Axial Flow"
                    Return PumpSystem.PumpTypes.CENTRIF_AXIAL_FLOW
                Case "Double Suction"
                    Return PumpSystem.PumpTypes.CENTRIF_DOUBLE_SUCTION
                Case "Vertical Turbine"
                    Return PumpSystem.PumpTypes.CENTRIF_VERTICAL_TURBINE
                Case "Large End Suction"
                    Return PumpSystem.PumpTypes.CENTRIF_LARGE_END_SUCTION
            End Select
        ElseIf enumType Is GetType(PumpSystem.ControlTypes) Then
            ' "On/Off" maps to PumpSystem.ControlTypes only when enumType is exactly that type.
            ' The same text with PumpSystemSite.ControlTypes is handled by the branch further
            ' down.
            Select Case value
                Case "On/Off"
                    Return PumpSystem.ControlTypes.ON_OFF
                Case "Recirculating"
                    Return PumpSystem.ControlTypes.RECIRC
                Case "No Control"
                    Return PumpSystem.ControlTypes.NO_CONTROL
                Case "Throttling"
                    Return PumpSystem.ControlTypes.THROTTLING
                Case "VSD"
                    Return PumpSystem.ControlTypes.VSD
            End Select
        ElseIf enumType Is GetType(PumpSystemMeasure.OperatingUnits) Then
            ' As a round trip, formatting DAILY with "Enum" gives "Daily", and parsing "Daily"
            ' with this enumType gives DAILY back. A new member needs a matching Case in both
            ' Format and Parse, or the round trip breaks.
            Select Case value
                Case "Daily"
                    Return PumpSystemMeasure.OperatingUnits.DAILY
                Case "Yearly"
                    Return PumpSystemMeasure.OperatingUnits.YEARLY
            End Select
        ElseIf enumType Is GetType(PumpSystemReplacement.ReplacementTypes) Then
            ' Only labels are accepted. The member name PUMP_AND_MOTOR does not match "Pump And
            ' Motor", and "Pump" alone does not match "Pump Only"; both return Nothing.
            Select Case value
                Case "Pump Only"
                    Return PumpSystemReplacement.ReplacementTypes.PUMP
                Case "Motor Only"
                    Return PumpSystemReplacement.ReplacementTypes.MOTOR
                Case "Pump And Motor"
                    Return PumpSystemReplacement.ReplacementTypes.PUMP_AND_MOTOR
                Case "Leave Alone"
                    Return PumpSystemReplacement.ReplacementTypes.LEAVE_ALONE
                Case "Remove"
                    Return PumpSystemReplacement.ReplacementTypes.REMOVE
            End Select
        ElseIf enumType Is GetType(PumpSystemSite.PumpingSystemTypes) Then
            Select Case value
                ' "Positive Displacement" also maps to PumpTypes above. The enumType argument
                ' decides which one is returned.
                Case "Positive Displacement"
                    Return PumpSystemSite.PumpingSystemTypes.POSITIVE_DISPLACEMENT
                Case "Centrifugal"
                    Return PumpSystemSite.PumpingSystemTypes.CENTRIFUGAL
            End Select
        ElseIf enumType Is GetType(PumpSystemSite.PumpConfigurations) Then
            Select Case value
                Case "Parallel"
                    Return PumpSystemSite.PumpConfigurations.PARALLEL
                Case "Series"
                    Return PumpSystemSite.PumpConfigurations.SERIES
            End Select
        ElseIf enumType Is GetType(PumpSystemSite.ControlTypes) Then
            Select Case value
                Case "On/Off"
                    Return PumpSystemSite.ControlTypes.ON_OFF
                Case "Recirculating"
                    Return PumpSystemSite.ControlTypes.RECIRC
                Case "No Control"
                    Return PumpSystemSite.ControlTypes.NO_CONTROL
                Case "Throttling"
                    Return PumpSystemSite.ControlTypes.THROTTLING
                Case "VSD"
                    Return PumpSystemSite.ControlTypes.VSD
            End Select
        ElseIf enumType Is GetType(PumpSystemSite.ControlParameters) Then
            ' This enum and PumpSystemVSD.ControlParameters share "Flow" and "Pressure". The same
            ' cell text therefore parses to a different enum depending on enumType, and the value
            ' may be rejected if cast to the wrong one.
            Select Case value
                Case "Flow"
                    Return PumpSystemSite.ControlParameters.FLOW
                Case "Pressure"
                    Return PumpSystemSite.ControlParameters.PRESSURE
            End Select
        ElseIf enumType Is GetType(PumpSystemVSD.ControlParameters) Then
            Select Case value
                Case "Flow"
                    Return PumpSystemVSD.ControlParameters.FLOW
                Case "Pressure"
                    Return PumpSystemVSD.ControlParameters.PRESSURE
            End Select
        ElseIf enumType Is GetType(PumpSystem.PumpCurveTypes) Then
            ' Both labels contain a space that the member names lack. Text copied from a member
            ' name, such as "USERDEFINED", matches neither Case.
            Select Case value
                Case "Computer Generated"
                    Return PumpSystem.PumpCurveTypes.COMPUTERGENERATED
                Case "User Defined"
                    Return PumpSystem.PumpCurveTypes.USERDEFINED
            End Select
        ElseIf enumType Is GetType(PumpSystemSite.PumpingApplications) Then
            ' Each of the five labels maps to exactly one member listed in Format. Formatting any
            ' of those members and parsing the result returns the value you started with.
            Select Case value
                Case "Agricultural"
                    Return PumpSystemSite.PumpingApplications.AGRICULTURAL
                Case "Industrial Process"
                    Return PumpSystemSite.PumpingApplications.INDUSTRIAL_PROCESS
                Case "Space Cooling"
                    Return PumpSystemSite.PumpingApplications.SPACE_COOLING
                Case "Space Heating"
                    Return PumpSystemSite.PumpingApplications.SPACE_HEATING
                Case "Other"
                    Return PumpSystemSite.PumpingApplications.OTHER
            End Select
        End If
    End Function

End Class
