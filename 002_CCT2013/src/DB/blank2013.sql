-- The blank database (blank2013.mdb): its tables and the rows the program starts from.
-- The start command and the tests make SQLite files from it.

CREATE TABLE Messages (
    ID INTEGER PRIMARY KEY,
    Code TEXT NOT NULL,
    Message TEXT
);
-- IDs 1 to 4 belong to the template and are renewed on an upgrade; the rest keep the user's values.
INSERT INTO Messages (ID, Code, Message) VALUES (1, 'DatabaseVersion', '1.0.0');
INSERT INTO Messages (ID, Code, Message) VALUES (5, 'InstanceId', '');
INSERT INTO Messages (ID, Code, Message) VALUES (6, 'DefaultUtility', '1');
INSERT INTO Messages (ID, Code, Message) VALUES (7, 'DefaultProgramType', '1');
INSERT INTO Messages (ID, Code, Message) VALUES (8, 'DefaultIncentiveProgram', '1');
INSERT INTO Messages (ID, Code, Message) VALUES (9, 'ScreenPlacement', '');
INSERT INTO Messages (ID, Code, Message) VALUES (10, 'DoNotAskStartupQuestions', 'False');
INSERT INTO Messages (ID, Code, Message) VALUES (11, 'Restarting', 'False');

CREATE TABLE Project (
    ID INTEGER PRIMARY KEY,
    Name TEXT,
    SponsorID INTEGER NOT NULL DEFAULT 0,
    IncludePaybackCalc INTEGER NOT NULL DEFAULT 0,
    CustomerType INTEGER NOT NULL DEFAULT 0,
    DiscountRate DOUBLE NOT NULL DEFAULT 0,
    UtilityRate DOUBLE NOT NULL DEFAULT 0,
    PayeeTypeID INTEGER NOT NULL DEFAULT 0,
    PayeeID INTEGER NOT NULL DEFAULT 0,
    ComprehensiveBonus DOUBLE NOT NULL DEFAULT 0
);

CREATE TABLE ProjectMeasure (
    ProjectID INTEGER NOT NULL,
    MeasureID INTEGER NOT NULL
);

CREATE TABLE ProjectCustomer (
    ProjectID INTEGER NOT NULL,
    CustomerID INTEGER NOT NULL
);

CREATE TABLE ProjectSite (
    ProjectID INTEGER NOT NULL,
    SiteID INTEGER NOT NULL
);

-- Sheets left with required fields blank.
CREATE TABLE MissingData (
    FormType INTEGER NOT NULL,
    RecordID INTEGER NOT NULL,
    FormName TEXT NOT NULL
);

CREATE TABLE Measure (
    ID INTEGER PRIMARY KEY,
    Name TEXT,
    MeasureTypeID INTEGER NOT NULL DEFAULT 0,
    CalcMethodID INTEGER NOT NULL DEFAULT 0,
    InstallTypeID INTEGER NOT NULL DEFAULT 0,
    SiteID INTEGER NOT NULL DEFAULT 0,
    ProgramTypeID INTEGER NOT NULL DEFAULT 0,
    BaselineKW DOUBLE NOT NULL DEFAULT 0,
    BaselineKWh DOUBLE NOT NULL DEFAULT 0,
    BaselineTherm DOUBLE NOT NULL DEFAULT 0,
    BaselineHours DOUBLE NOT NULL DEFAULT 0,
    BaselineHoursFL DOUBLE NOT NULL DEFAULT 0,
    ProposedKW DOUBLE NOT NULL DEFAULT 0,
    ProposedKWh DOUBLE NOT NULL DEFAULT 0,
    ProposedTherm DOUBLE NOT NULL DEFAULT 0,
    ProposedHours DOUBLE NOT NULL DEFAULT 0,
    ProposedHoursFL DOUBLE NOT NULL DEFAULT 0,
    SavedKW DOUBLE NOT NULL DEFAULT 0,
    SavedKWh DOUBLE NOT NULL DEFAULT 0,
    SavedTherm DOUBLE NOT NULL DEFAULT 0,
    Incentive DOUBLE NOT NULL DEFAULT 0,
    DEERIncentive DOUBLE NOT NULL DEFAULT 0,
    StandardKW DOUBLE NOT NULL DEFAULT 0,
    StandardKWh DOUBLE NOT NULL DEFAULT 0,
    StandardTherm DOUBLE NOT NULL DEFAULT 0,
    EarlyRetirementKWh DOUBLE NOT NULL DEFAULT 0,
    EarlyRetirementTherm DOUBLE NOT NULL DEFAULT 0,
    EarlyRetirementBonus DOUBLE NOT NULL DEFAULT 0,
    InteractiveKw DOUBLE NOT NULL DEFAULT 0,
    InteractiveKwh DOUBLE NOT NULL DEFAULT 0,
    InteractiveTherm DOUBLE NOT NULL DEFAULT 0,
    DEERKWSavings DOUBLE NOT NULL DEFAULT 0,
    Cost DOUBLE NOT NULL DEFAULT 0,
    SalvageValueExisting DOUBLE NOT NULL DEFAULT 0,
    SalvageValueProposed DOUBLE NOT NULL DEFAULT 0,
    NetPresentValue DOUBLE NOT NULL DEFAULT 0,
    PaybackPeriod DOUBLE NOT NULL DEFAULT 0,
    InternalRateofReturn DOUBLE NOT NULL DEFAULT 0,
    YearBuilt INTEGER NOT NULL DEFAULT 0,
    YearRebuilt INTEGER NOT NULL DEFAULT 0,
    Life INTEGER NOT NULL DEFAULT 0,
    RemainingLife INTEGER NOT NULL DEFAULT 0,
    EarlyRetirement INTEGER NOT NULL DEFAULT 0,
    DefaultUsefulLife INTEGER NOT NULL DEFAULT 0,
    MeasureBonusCategoryID INTEGER NOT NULL DEFAULT 0,
    HasDualBaseline BIT NOT NULL DEFAULT 0,
    DEEREligible BIT NOT NULL DEFAULT 0
);

-- IDs are the MeasureType enumeration's values; EndUseTypeID an EndUseType.
CREATE TABLE MeasureType (
    ID INTEGER PRIMARY KEY,
    Name TEXT NOT NULL UNIQUE,
    EndUseTypeID INTEGER NOT NULL DEFAULT 4,
    IsPossibleDualBaseline BIT NOT NULL DEFAULT 0,
    IsDeerEUL BIT NOT NULL DEFAULT 0,
    StandardEUL INTEGER NOT NULL DEFAULT 0
);
INSERT INTO MeasureType (ID, Name, EndUseTypeID, IsPossibleDualBaseline, IsDeerEUL, StandardEUL) VALUES
    (0, 'General', 4, 0, 0, 0),
    (1, 'Lighting', 1, 1, 1, 16),
    (2, 'HVAC', 2, 1, 1, 15),
    (3, 'HVAC VSD', 2, 0, 0, 0),
    (4, 'Boiler', 3, 1, 1, 20),
    (5, 'Process VSD', 4, 0, 1, 15),
    (6, 'Injection Molder', 4, 0, 0, 0),
    (7, 'Motor', 4, 1, 1, 15),
    (8, 'Air Compressor', 4, 1, 1, 15),
    (9, 'Economizer Cycle', 2, 0, 0, 0),
    (10, 'Dairy Pump', 4, 0, 0, 0),
    (11, 'Lighting Controls', 1, 0, 0, 0),
    (12, 'Cool Roof', 2, 0, 0, 0),
    (13, 'Food Service', 4, 0, 0, 0),
    (14, 'Refrigeration', 4, 0, 0, 0),
    (15, 'Agriculture', 4, 0, 0, 0),
    (16, 'Chiller VSD', 2, 0, 0, 0),
    (17, 'Demand Control Ventilation', 2, 0, 0, 0),
    (18, 'Garage CO Sensor', 2, 0, 0, 0),
    (19, 'Wet Cleaning', 3, 0, 0, 0),
    (20, 'Plastic Chiller Dryer', 4, 0, 1, 15),
    (21, 'Drip Irrigation', 4, 0, 0, 0),
    (22, 'Pump Off Controller', 4, 0, 1, 15),
    (23, 'Wastewater Retrofit', 4, 0, 0, 0),
    (24, 'Thermal Oxidizer', 3, 0, 0, 0),
    (25, 'Other HVAC', 2, 0, 0, 0),
    (26, 'Plug Load Sensor', 4, 0, 0, 0),
    (27, 'Process Chiller', 4, 1, 1, 20),
    (28, 'Refrigerated Tank Insulation', 4, 0, 0, 0),
    (29, 'Cooling Tower VSD', 2, 0, 0, 0),
    (30, 'Rapid Close Doors', 4, 0, 0, 0),
    (31, 'Peak Lighting', 5, 0, 0, 0),
    (32, 'Demand Response', 4, 0, 0, 0),
    (33, 'Other Natural Gas', 3, 0, 0, 0),
    (34, 'Other', 4, 0, 0, 0),
    (35, 'Steam Trap', 3, 0, 0, 0),
    (36, 'Low SHGC Windows', 2, 0, 0, 0),
    (37, 'Pumping System', 4, 1, 1, 15),
    (38, 'Integral Ballast CMH Lamp', 1, 0, 0, 0),
    (39, 'Retrofit T5 Lighting', 1, 0, 0, 0),
    (40, 'ECM Condenser Fan', 2, 0, 0, 0),
    (41, 'High Efficiency Pool Heater', 3, 0, 0, 0),
    (42, 'Commercial Laundry', 3, 0, 0, 0),
    (43, 'Coolroof (Simulation)', 2, 0, 0, 0),
    (44, 'HVAC (Simulation)', 2, 0, 0, 0),
    (45, 'HVAC Split WSHP (Simulation)', 2, 0, 0, 0),
    (46, 'Econo Cycle (Simulation)', 2, 0, 0, 0),
    (47, 'Low SHGC Windows (Simulation)', 2, 0, 0, 0),
    (48, 'Cooling Tower VSD (Simulation)', 2, 0, 0, 0),
    (49, 'HVAC VSD (Simulation)', 2, 0, 0, 0),
    (50, 'VAV Retrofit (Simulation)', 2, 0, 0, 0),
    (51, 'HVAC Split AC (Simulation)', 2, 0, 0, 0),
    (52, 'HVAC Split HP (Simulation)', 2, 0, 0, 0),
    (53, 'Fan System', 2, 0, 0, 0),
    (54, 'Shades', 2, 0, 0, 0),
    (55, 'Compressed Dry Air System', 4, 0, 0, 0),
    (56, 'Chiller Tower Enh', 2, 0, 0, 0),
    (57, 'VFD', 4, 0, 0, 0),
    (58, 'Clean In Place System', 4, 0, 0, 0),
    (59, 'Water Heater', 3, 0, 0, 0),
    (60, 'Custom To Custom', 4, 0, 0, 0),
    (61, 'Custom With Interactive Effects', 4, 0, 0, 0),
    (62, 'Workplace Sequencing', 4, 0, 0, 0),
    (63, 'Air Conditioner', 2, 0, 0, 0),
    (64, 'Large Commercial and Room Air Conditioner', 2, 0, 0, 0);

-- IDs are the BonusCategoryTypes enumeration's values.
CREATE TABLE MeasureBonusCategory (
    ID INTEGER PRIMARY KEY,
    Name TEXT
);
INSERT INTO MeasureBonusCategory (ID, Name) VALUES
    (1, 'Lighting'),
    (2, 'Building Envelope'),
    (3, 'Process'),
    (4, 'Refrigeration'),
    (5, 'Smart Controls'),
    (7, 'HVAC'),
    (8, 'New Participation in RCx'),
    (9, 'New Enrollment in Demand Respons'),
    (10, 'Hot Water/Steam'),
    (11, 'Heat Recovery'),
    (12, 'Process Heating'),
    (13, 'HVAC Ventilation'),
    (14, 'HVAC Cooling'),
    (15, 'HVAC Heating'),
    (16, 'Controls'),
    (17, 'Process Compressed Air'),
    (18, 'Process Pumping'),
    (19, 'Process Other'),
    (20, 'Process Heat Recovery');

-- The bonus category of each measure type, by utility (1 PG&E, 2 SDG&E).
CREATE TABLE MeasureTypeBonusCategory (
    MeasureTypeID INTEGER NOT NULL,
    MeasureBonusCategoryID INTEGER NOT NULL,
    UtilityID INTEGER NOT NULL,
    Active BIT NOT NULL DEFAULT 1
);
INSERT INTO MeasureTypeBonusCategory (MeasureTypeID, MeasureBonusCategoryID, UtilityID, Active) VALUES
    (0, 19, 1, 1),
    (0, 3, 2, 1),
    (1, 1, 1, 1),
    (1, 1, 2, 1),
    (2, 14, 1, 1),
    (2, 7, 2, 1),
    (3, 14, 1, 1),
    (3, 7, 2, 1),
    (4, 15, 1, 1),
    (4, 10, 2, 1),
    (5, 18, 1, 1),
    (5, 3, 2, 1),
    (6, 19, 1, 1),
    (6, 3, 2, 1),
    (7, 19, 1, 1),
    (7, 3, 2, 1),
    (8, 17, 1, 1),
    (8, 3, 2, 1),
    (9, 14, 1, 1),
    (9, 7, 2, 1),
    (10, 18, 1, 1),
    (10, 3, 2, 1),
    (11, 16, 1, 1),
    (11, 5, 2, 1),
    (12, 2, 1, 1),
    (12, 2, 2, 1),
    (13, 19, 1, 1),
    (13, 3, 2, 1),
    (14, 4, 1, 1),
    (14, 4, 2, 1),
    (15, 19, 1, 1),
    (15, 3, 2, 1),
    (16, 14, 1, 1),
    (16, 7, 2, 1),
    (17, 13, 1, 1),
    (17, 7, 2, 1),
    (18, 13, 1, 1),
    (18, 7, 2, 1),
    (19, 15, 1, 1),
    (19, 10, 2, 1),
    (20, 19, 1, 1),
    (20, 3, 2, 1),
    (21, 18, 1, 1),
    (21, 3, 2, 1),
    (22, 18, 1, 1),
    (22, 3, 2, 1),
    (23, 18, 1, 1),
    (23, 3, 2, 1),
    (24, 15, 1, 1),
    (24, 10, 2, 1),
    (25, 14, 1, 1),
    (25, 7, 2, 1),
    (26, 19, 1, 1),
    (26, 3, 2, 1),
    (27, 19, 1, 1),
    (27, 3, 2, 1),
    (28, 4, 1, 1),
    (28, 4, 2, 1),
    (29, 14, 1, 1),
    (29, 7, 2, 1),
    (30, 4, 1, 1),
    (30, 4, 2, 1),
    (31, 1, 1, 1),
    (31, 1, 2, 1),
    (32, 16, 1, 1),
    (32, 9, 2, 1),
    (33, 15, 1, 1),
    (33, 10, 2, 1),
    (34, 19, 1, 1),
    (34, 3, 2, 1),
    (35, 15, 1, 1),
    (35, 10, 2, 1),
    (36, 2, 1, 1),
    (36, 2, 2, 1),
    (37, 18, 1, 1),
    (37, 3, 2, 1),
    (38, 1, 1, 1),
    (38, 1, 2, 1),
    (39, 1, 1, 1),
    (39, 1, 2, 1),
    (40, 14, 1, 1),
    (40, 7, 2, 1),
    (41, 15, 1, 1),
    (41, 10, 2, 1),
    (42, 15, 1, 1),
    (42, 10, 2, 1),
    (43, 14, 1, 1),
    (43, 7, 2, 1),
    (44, 14, 1, 1),
    (44, 7, 2, 1),
    (45, 14, 1, 1),
    (45, 7, 2, 1),
    (46, 14, 1, 1),
    (46, 7, 2, 1),
    (47, 14, 1, 1),
    (47, 7, 2, 1),
    (48, 14, 1, 1),
    (48, 7, 2, 1),
    (49, 14, 1, 1),
    (49, 7, 2, 1),
    (50, 14, 1, 1),
    (50, 7, 2, 1),
    (51, 14, 1, 1),
    (51, 7, 2, 1),
    (52, 14, 1, 1),
    (52, 7, 2, 1),
    (53, 13, 1, 1),
    (53, 7, 2, 1),
    (54, 2, 1, 1),
    (54, 2, 2, 1),
    (55, 17, 1, 1),
    (55, 3, 2, 1),
    (56, 14, 1, 1),
    (56, 7, 2, 1),
    (57, 19, 1, 1),
    (57, 3, 2, 1),
    (58, 19, 1, 1),
    (58, 3, 2, 1),
    (59, 15, 1, 1),
    (59, 10, 2, 1),
    (60, 19, 1, 1),
    (60, 3, 2, 1),
    (61, 19, 1, 1),
    (61, 3, 2, 1),
    (62, 19, 1, 1),
    (62, 3, 2, 1),
    (63, 14, 1, 1),
    (63, 7, 2, 1),
    (64, 14, 1, 1),
    (64, 7, 2, 1);

CREATE TABLE IncentiveProgram (
    ID INTEGER PRIMARY KEY,
    Name TEXT
);
INSERT INTO IncentiveProgram (ID, Name) VALUES (1, 'PG&E SPC'), (2, 'SDG&E SPC'), (3, 'SCE SPC');

-- Incentive is $/kWh ($/therm for gas) and DemandIncentive $/kW, by end use (EndUseType).
CREATE TABLE IncentiveRates (
    IncentiveProgramID INTEGER NOT NULL,
    ProgramTypeID INTEGER NOT NULL,
    EndUseTypeID INTEGER NOT NULL,
    Incentive DOUBLE NOT NULL DEFAULT 0,
    IncentiveAdder DOUBLE NOT NULL DEFAULT 0,
    DemandIncentive DOUBLE NOT NULL DEFAULT 0
);
INSERT INTO IncentiveRates (IncentiveProgramID, ProgramTypeID, EndUseTypeID, Incentive, IncentiveAdder, DemandIncentive) VALUES
    (1, 1, 1, 0.05, 0.02, 100),
    (1, 1, 2, 0.09, 0.03, 100),
    (1, 1, 3, 1.0, 0, 0),
    (1, 1, 4, 0.09, 0.03, 100),
    (1, 1, 5, 0.05, 0, 100),
    (2, 2, 1, 0.05, 0.02, 100),
    (2, 2, 2, 0.09, 0.03, 100),
    (2, 2, 3, 1.0, 0, 0),
    (2, 2, 4, 0.09, 0.03, 100),
    (2, 2, 5, 0.05, 0, 100),
    (3, 3, 1, 0.05, 0.02, 100),
    (3, 3, 2, 0.09, 0.03, 100),
    (3, 3, 3, 1.0, 0, 0),
    (3, 3, 4, 0.09, 0.03, 100),
    (3, 3, 5, 0.05, 0, 100);

CREATE TABLE GeneralMeasure (
    ID INTEGER PRIMARY KEY,
    LoadType INTEGER NOT NULL DEFAULT 0,
    LoadUnits INTEGER NOT NULL DEFAULT 0,
    EndUseID INTEGER NOT NULL DEFAULT 0,
    ProcessDescription TEXT,
    BaseLoadDescription TEXT,
    ISPBaseLoadDescription TEXT,
    BaseHourDescription TEXT,
    PropLoadDescription TEXT,
    PropHourDescription TEXT,
    BaseLoad DOUBLE NOT NULL DEFAULT 0,
    ISPBaseLoad DOUBLE NOT NULL DEFAULT 0,
    ISPBaseUsage DOUBLE NOT NULL DEFAULT 0,
    BaseHour DOUBLE NOT NULL DEFAULT 0,
    BaseUsage DOUBLE NOT NULL DEFAULT 0,
    PropLoad DOUBLE NOT NULL DEFAULT 0,
    PropHour DOUBLE NOT NULL DEFAULT 0,
    PropUsage DOUBLE NOT NULL DEFAULT 0,
    IncentiveRate DOUBLE NOT NULL DEFAULT 0,
    MeasureBonusCategoryID INTEGER NOT NULL DEFAULT 0
);

CREATE TABLE MeasureBaseline (
    ID INTEGER PRIMARY KEY,
    YearMade INTEGER NOT NULL DEFAULT 0,
    IsDefined BIT NOT NULL DEFAULT 0,
    EffectiveLife INTEGER NOT NULL DEFAULT 0,
    QualEvidence TEXT
);

CREATE TABLE BonusSummary (
    ID INTEGER PRIMARY KEY,
    isOneProject BIT NOT NULL DEFAULT 0,
    isALighting BIT NOT NULL DEFAULT 0,
    isABldgEnvelope BIT NOT NULL DEFAULT 0,
    isAProcess BIT NOT NULL DEFAULT 0,
    isARefrigeration BIT NOT NULL DEFAULT 0,
    isASmartControls BIT NOT NULL DEFAULT 0,
    isAHVAC BIT NOT NULL DEFAULT 0,
    isARCx BIT NOT NULL DEFAULT 0,
    isADR BIT NOT NULL DEFAULT 0,
    isAHotWater BIT NOT NULL DEFAULT 0,
    isAHeatRecovery BIT NOT NULL DEFAULT 0,
    isAProcessHeating BIT NOT NULL DEFAULT 0,
    isAHVACVentilation BIT NOT NULL DEFAULT 0,
    isAHVACCooling BIT NOT NULL DEFAULT 0,
    isAHVACHeating BIT NOT NULL DEFAULT 0,
    isAControls BIT NOT NULL DEFAULT 0,
    isAProcessCompressedAir BIT NOT NULL DEFAULT 0,
    isAProcessPumping BIT NOT NULL DEFAULT 0,
    isAProcessOther BIT NOT NULL DEFAULT 0,
    isAProcessHeatRecovery BIT NOT NULL DEFAULT 0,
    isBLighting BIT NOT NULL DEFAULT 0,
    isBBldgEnvelope BIT NOT NULL DEFAULT 0,
    isBProcess BIT NOT NULL DEFAULT 0,
    isBRefrigeration BIT NOT NULL DEFAULT 0,
    isBSmartControls BIT NOT NULL DEFAULT 0,
    isBHVAC BIT NOT NULL DEFAULT 0,
    isBRCx BIT NOT NULL DEFAULT 0,
    isBDR BIT NOT NULL DEFAULT 0,
    isBHotWater BIT NOT NULL DEFAULT 0,
    isBHeatRecovery BIT NOT NULL DEFAULT 0,
    isBProcessHeating BIT NOT NULL DEFAULT 0,
    isBHVACVentilation BIT NOT NULL DEFAULT 0,
    isBHVACCooling BIT NOT NULL DEFAULT 0,
    isBHVACHeating BIT NOT NULL DEFAULT 0,
    isBControls BIT NOT NULL DEFAULT 0,
    isBProcessCompressedAir BIT NOT NULL DEFAULT 0,
    isBProcessPumping BIT NOT NULL DEFAULT 0,
    isBProcessOther BIT NOT NULL DEFAULT 0,
    isBProcessHeatRecovery BIT NOT NULL DEFAULT 0,
    isMeetCriteria BIT NOT NULL DEFAULT 0
);

-- Lighting retrofit line items: the existing (E) and proposed (P) fixtures.
CREATE TABLE LightingDetail (
    ID INTEGER NOT NULL DEFAULT 0,
    LineItem INTEGER NOT NULL DEFAULT 0,
    MeasureType INTEGER NOT NULL DEFAULT 0,
    AreaDescription TEXT,
    UsageGroup TEXT,
    NumFixturesE INTEGER NOT NULL DEFAULT 0,
    LampTypeIDE INTEGER NOT NULL DEFAULT 0,
    LampLengthIDE INTEGER NOT NULL DEFAULT 0,
    BallastTypeIDE INTEGER NOT NULL DEFAULT 0,
    LampsPerFixIDE INTEGER NOT NULL DEFAULT 0,
    WattsPerLampIDE INTEGER NOT NULL DEFAULT 0,
    WattsPerFixE DOUBLE NOT NULL DEFAULT 0,
    OpHoursE DOUBLE NOT NULL DEFAULT 0,
    NumFixturesP INTEGER NOT NULL DEFAULT 0,
    LampTypeIDP INTEGER NOT NULL DEFAULT 0,
    LampLengthIDP INTEGER NOT NULL DEFAULT 0,
    BallastTypeIDP INTEGER NOT NULL DEFAULT 0,
    LampsPerFixIDP INTEGER NOT NULL DEFAULT 0,
    WattsPerLampIDP INTEGER NOT NULL DEFAULT 0,
    WattsPerFixP DOUBLE NOT NULL DEFAULT 0,
    OpHoursP DOUBLE NOT NULL DEFAULT 0
);

-- Lighting control line items; ControlType 1 EMS, 2 time clock, 3 occupancy sensor.
CREATE TABLE LightingControlDetail (
    ID INTEGER NOT NULL DEFAULT 0,
    LineItem INTEGER NOT NULL DEFAULT 0,
    ControlType INTEGER NOT NULL DEFAULT 0,
    AreaDescription TEXT,
    UsageGroup TEXT,
    NumFixtures INTEGER NOT NULL DEFAULT 0,
    LampTypeID INTEGER NOT NULL DEFAULT 0,
    LampLengthID INTEGER NOT NULL DEFAULT 0,
    BallastTypeID INTEGER NOT NULL DEFAULT 0,
    LampsPerFixID INTEGER NOT NULL DEFAULT 0,
    WattsPerLampID INTEGER NOT NULL DEFAULT 0,
    WattsPerFix DOUBLE NOT NULL DEFAULT 0,
    OpHoursE DOUBLE NOT NULL DEFAULT 0,
    OpHoursP DOUBLE NOT NULL DEFAULT 0,
    SpaceTypeID INTEGER NOT NULL DEFAULT 0
);

-- UsagePercent: the share of the hours lights stay on under an occupancy sensor.
CREATE TABLE SpaceType (
    ID INTEGER PRIMARY KEY,
    Name TEXT,
    UsagePercent DOUBLE NOT NULL DEFAULT 0
);

INSERT INTO SpaceType (ID, Name, UsagePercent) VALUES (1, 'Office', 70), (2, 'Classroom', 75), (3, 'Warehouse', 60), (4, 'Restroom', 50), (5, 'Conference Room', 65);

-- Interactive effects per kWh of lighting saved, by measure type and lamp type.
CREATE TABLE InteractiveEffects (
    MeasureTypeID INTEGER NOT NULL DEFAULT 0,
    LampTypeID INTEGER NOT NULL DEFAULT 0,
    KWFactor DOUBLE NOT NULL DEFAULT 0,
    KWhFactor DOUBLE NOT NULL DEFAULT 0,
    ThermFactor DOUBLE NOT NULL DEFAULT 0
);

INSERT INTO InteractiveEffects (MeasureTypeID, LampTypeID, KWFactor, KWhFactor, ThermFactor) VALUES
    (1, 1, 0.15, 0.10, -0.004), (1, 2, 0.12, 0.08, -0.003), (11, 1, 0.15, 0.10, -0.004), (11, 2, 0.12, 0.08, -0.003);

-- Application: 1 replace process boiler, 2 add process economizer, 3 replace space heat boiler.
CREATE TABLE BoilerDetail (
    ID INTEGER PRIMARY KEY,
    Application INTEGER NOT NULL DEFAULT 0,
    OutputBtuE DOUBLE NOT NULL DEFAULT 0,
    OutputBtuP DOUBLE NOT NULL DEFAULT 0,
    NumOfBoilerP INTEGER NOT NULL DEFAULT 0,
    BoilerEfficiencyE DOUBLE NOT NULL DEFAULT 0,
    BoilerEfficiencyP DOUBLE NOT NULL DEFAULT 0,
    AverageAnnualLoad DOUBLE NOT NULL DEFAULT 0,
    AnnualOperatingHours DOUBLE NOT NULL DEFAULT 0,
    EnteringFlueGasTemp INTEGER NOT NULL DEFAULT 0,
    LeavingFlueGasTemp INTEGER NOT NULL DEFAULT 0,
    InputBtuP DOUBLE NOT NULL DEFAULT 0,
    BoilerOutTypeP INTEGER NOT NULL DEFAULT 0,
    CustomBuilt BIT
);

-- Combustion efficiency (percent) by flue gas temperature rise above 60 degrees.
CREATE TABLE CombustionEfficiency (
    Tem_rise DOUBLE NOT NULL DEFAULT 0,
    Efficiency DOUBLE NOT NULL DEFAULT 0
);

INSERT INTO CombustionEfficiency (Tem_rise, Efficiency) VALUES (100, 86.0), (150, 85.0), (200, 84.0), (250, 83.0), (300, 82.0), (350, 81.0), (400, 80.0), (450, 79.0), (500, 78.0), (550, 77.0), (600, 76.0);

-- Standard boiler efficiency (percent) by application, output type (1 hot water, 2 steam) and input (Btu/h).
CREATE TABLE BoilerStdEfficiency (
    Application INTEGER NOT NULL DEFAULT 0,
    OutputType INTEGER NOT NULL DEFAULT 0,
    MinInputBtu DOUBLE NOT NULL DEFAULT 0,
    MaxInputBtu DOUBLE NOT NULL DEFAULT 0,
    Efficiency DOUBLE NOT NULL DEFAULT 0
);

INSERT INTO BoilerStdEfficiency (Application, OutputType, MinInputBtu, MaxInputBtu, Efficiency) VALUES
    (2, 1, 0, 1e12, 80), (2, 2, 0, 1e12, 79), (3, 1, 0, 300000, 82), (3, 1, 300000, 1e12, 80), (3, 2, 0, 300000, 80), (3, 2, 300000, 1e12, 79);

-- Plastic chiller dryer measures.
CREATE TABLE PCDMeasure (
    ID INTEGER PRIMARY KEY,
    IMManufacturer TEXT NOT NULL DEFAULT '',
    IMModel TEXT NOT NULL DEFAULT '',
    IMSerial TEXT NOT NULL DEFAULT '',
    IMNumofMachine INTEGER NOT NULL DEFAULT 0,
    IMCapacity DOUBLE NOT NULL DEFAULT 0,
    ThermManufacturer TEXT NOT NULL DEFAULT '',
    ThermModel TEXT NOT NULL DEFAULT '',
    ThermSerial TEXT NOT NULL DEFAULT '',
    ThermNumofUnit INTEGER NOT NULL DEFAULT 0,
    ThermInputPower DOUBLE NOT NULL DEFAULT 0,
    ThermType INTEGER NOT NULL DEFAULT 0,
    ThermEstimateMethod INTEGER NOT NULL DEFAULT 0,
    ThermAnnualOpHours DOUBLE NOT NULL DEFAULT 0,
    PumpNumofUnit INTEGER NOT NULL DEFAULT 0,
    PumpInputPower DOUBLE NOT NULL DEFAULT 0,
    PumpInputTypes INTEGER NOT NULL DEFAULT 0,
    PumpEstimateMethod INTEGER NOT NULL DEFAULT 0,
    PCDManufacturer TEXT NOT NULL DEFAULT '',
    PCDModel TEXT NOT NULL DEFAULT '',
    PCDSerial TEXT NOT NULL DEFAULT ''
);

-- Process VSD measures: the motor (DetailID), its existing control strategy and the existing (E) and proposed (P) load profiles.
CREATE TABLE PVSDMeasure (
    ID INTEGER PRIMARY KEY,
    Location TEXT NOT NULL DEFAULT '',
    Function TEXT NOT NULL DEFAULT '',
    Designation TEXT NOT NULL DEFAULT '',
    Quantity INTEGER NOT NULL DEFAULT 0,
    Strategy INTEGER NOT NULL DEFAULT 0,
    DetailID INTEGER NOT NULL DEFAULT 0,
    MeasurementID INTEGER NOT NULL DEFAULT 0,
    OpPercentageIDE INTEGER NOT NULL DEFAULT 0,
    OpPercentageIDP INTEGER NOT NULL DEFAULT 0
);

CREATE TABLE PVSDMotor (
    DetailID INTEGER PRIMARY KEY,
    HP DOUBLE NOT NULL DEFAULT 0,
    Efficiency DOUBLE NOT NULL DEFAULT 0
);

CREATE TABLE PVSDMotorOpHours (
    DetailID INTEGER PRIMARY KEY,
    HoursPerDay DOUBLE NOT NULL DEFAULT 0,
    DaysPerYear DOUBLE NOT NULL DEFAULT 0
);

-- A three-phase reading of the motor at full flow.
CREATE TABLE PVSDMotorResults (
    DetailID INTEGER PRIMARY KEY,
    Amps DOUBLE NOT NULL DEFAULT 0,
    Volts DOUBLE NOT NULL DEFAULT 0,
    PowerFactor DOUBLE NOT NULL DEFAULT 0
);

-- Load profiles: the share of hours (percent) at each flow stage (stage n = 5n % flow).
CREATE TABLE PVSDOpPercentage (
    ID INTEGER NOT NULL DEFAULT 0,
    Stage INTEGER NOT NULL DEFAULT 0,
    Percentage DOUBLE NOT NULL DEFAULT 0
);

INSERT INTO PVSDOpPercentage (ID, Stage, Percentage) VALUES
    (1, 20, 100), (2, 8, 20), (2, 12, 30), (2, 16, 30), (2, 20, 20), (3, 12, 20), (3, 14, 20), (3, 16, 30), (3, 18, 20), (3, 20, 10);

-- The power (fraction of full-flow power) each control strategy draws at each flow stage. Strategies: 1 outlet damper, 2 inlet damper, 3 inlet guide vanes, 4 throttling valve, 5 bypass, 6 eddy-current drive, 7 two-speed motor, 8 VSD replacing a throttling valve, 9 VSD replacing dampers or vanes, 10 VSD replacing other controls.
CREATE TABLE PVSDEfficiency (
    Strategy INTEGER NOT NULL DEFAULT 0,
    Stage INTEGER NOT NULL DEFAULT 0,
    Efficiency DOUBLE NOT NULL DEFAULT 0
);

INSERT INTO PVSDEfficiency (Strategy, Stage, Efficiency) VALUES
    (1, 1, 0.573), (1, 2, 0.595), (1, 3, 0.618), (1, 4, 0.64), (1, 5, 0.663), (1, 6, 0.685), (1, 7, 0.708), (1, 8, 0.73), (1, 9, 0.753), (1, 10, 0.775),
    (1, 11, 0.798), (1, 12, 0.82), (1, 13, 0.843), (1, 14, 0.865), (1, 15, 0.888), (1, 16, 0.91), (1, 17, 0.933), (1, 18, 0.955), (1, 19, 0.978), (1, 20, 1.0),
    (2, 1, 0.525), (2, 2, 0.55), (2, 3, 0.575), (2, 4, 0.6), (2, 5, 0.625), (2, 6, 0.65), (2, 7, 0.675), (2, 8, 0.7), (2, 9, 0.725), (2, 10, 0.75),
    (2, 11, 0.775), (2, 12, 0.8), (2, 13, 0.825), (2, 14, 0.85), (2, 15, 0.875), (2, 16, 0.9), (2, 17, 0.925), (2, 18, 0.95), (2, 19, 0.975), (2, 20, 1.0),
    (3, 1, 0.352), (3, 2, 0.356), (3, 3, 0.365), (3, 4, 0.376), (3, 5, 0.391), (3, 6, 0.408), (3, 7, 0.43), (3, 8, 0.454), (3, 9, 0.482), (3, 10, 0.512),
    (3, 11, 0.547), (3, 12, 0.584), (3, 13, 0.625), (3, 14, 0.668), (3, 15, 0.716), (3, 16, 0.766), (3, 17, 0.82), (3, 18, 0.877), (3, 19, 0.937), (3, 20, 1.0),
    (4, 1, 0.62), (4, 2, 0.64), (4, 3, 0.66), (4, 4, 0.68), (4, 5, 0.7), (4, 6, 0.72), (4, 7, 0.74), (4, 8, 0.76), (4, 9, 0.78), (4, 10, 0.8),
    (4, 11, 0.82), (4, 12, 0.84), (4, 13, 0.86), (4, 14, 0.88), (4, 15, 0.9), (4, 16, 0.92), (4, 17, 0.94), (4, 18, 0.96), (4, 19, 0.98), (4, 20, 1.0),
    (5, 1, 1.0), (5, 2, 1.0), (5, 3, 1.0), (5, 4, 1.0), (5, 5, 1.0), (5, 6, 1.0), (5, 7, 1.0), (5, 8, 1.0), (5, 9, 1.0), (5, 10, 1.0),
    (5, 11, 1.0), (5, 12, 1.0), (5, 13, 1.0), (5, 14, 1.0), (5, 15, 1.0), (5, 16, 1.0), (5, 17, 1.0), (5, 18, 1.0), (5, 19, 1.0), (5, 20, 1.0),
    (6, 1, 0.102), (6, 2, 0.109), (6, 3, 0.12), (6, 4, 0.136), (6, 5, 0.156), (6, 6, 0.181), (6, 7, 0.21), (6, 8, 0.244), (6, 9, 0.282), (6, 10, 0.325),
    (6, 11, 0.372), (6, 12, 0.424), (6, 13, 0.48), (6, 14, 0.541), (6, 15, 0.606), (6, 16, 0.676), (6, 17, 0.75), (6, 18, 0.829), (6, 19, 0.912), (6, 20, 1.0),
    (7, 1, 0.35), (7, 2, 0.35), (7, 3, 0.35), (7, 4, 0.35), (7, 5, 0.35), (7, 6, 0.35), (7, 7, 0.35), (7, 8, 0.35), (7, 9, 0.35), (7, 10, 0.35),
    (7, 11, 1.0), (7, 12, 1.0), (7, 13, 1.0), (7, 14, 1.0), (7, 15, 1.0), (7, 16, 1.0), (7, 17, 1.0), (7, 18, 1.0), (7, 19, 1.0), (7, 20, 1.0),
    (8, 1, 0.15), (8, 2, 0.153), (8, 3, 0.157), (8, 4, 0.165), (8, 5, 0.177), (8, 6, 0.192), (8, 7, 0.212), (8, 8, 0.236), (8, 9, 0.265), (8, 10, 0.3),
    (8, 11, 0.341), (8, 12, 0.387), (8, 13, 0.44), (8, 14, 0.498), (8, 15, 0.564), (8, 16, 0.637), (8, 17, 0.716), (8, 18, 0.803), (8, 19, 0.898), (8, 20, 1.0),
    (9, 1, 0.05), (9, 2, 0.052), (9, 3, 0.056), (9, 4, 0.062), (9, 5, 0.072), (9, 6, 0.087), (9, 7, 0.106), (9, 8, 0.13), (9, 9, 0.16), (9, 10, 0.196),
    (9, 11, 0.239), (9, 12, 0.289), (9, 13, 0.347), (9, 14, 0.413), (9, 15, 0.487), (9, 16, 0.57), (9, 17, 0.663), (9, 18, 0.765), (9, 19, 0.877), (9, 20, 1.0),
    (10, 1, 0.101), (10, 2, 0.103), (10, 3, 0.108), (10, 4, 0.116), (10, 5, 0.128), (10, 6, 0.144), (10, 7, 0.165), (10, 8, 0.191), (10, 9, 0.222), (10, 10, 0.259),
    (10, 11, 0.302), (10, 12, 0.351), (10, 13, 0.407), (10, 14, 0.469), (10, 15, 0.538), (10, 16, 0.615), (10, 17, 0.7), (10, 18, 0.792), (10, 19, 0.892), (10, 20, 1.0);

CREATE TABLE PumpOffControllerMeasure (
    ID INTEGER PRIMARY KEY,
    WellsPerField INTEGER NOT NULL DEFAULT 0,
    MeasureTypeID INTEGER NOT NULL DEFAULT 0
);

-- HoursPerDay holds each well's annual hours.
CREATE TABLE PumpOffControllerDetail (
    ID INTEGER NOT NULL DEFAULT 0,
    LineItem INTEGER NOT NULL DEFAULT 0,
    ProdWellID TEXT,
    AvgDailyProd DOUBLE NOT NULL DEFAULT 0,
    HoursPerDay DOUBLE NOT NULL DEFAULT 0,
    Diameter DOUBLE NOT NULL DEFAULT 0,
    StrokeLength DOUBLE NOT NULL DEFAULT 0,
    StrokesPerMinute DOUBLE NOT NULL DEFAULT 0,
    MotorHP DOUBLE NOT NULL DEFAULT 0
);

-- The simulation wizard's lookups: which building types, vintages and HVAC prototypes each
-- Engage measure (ID) can be simulated for.
CREATE TABLE EngageLookupMeasureCompatibility (
    ID INTEGER NOT NULL,
    BuildingTypeID INTEGER NOT NULL,
    VintageID INTEGER NOT NULL,
    HVACPrototypeID INTEGER NOT NULL
);
CREATE TABLE EngageLookupBuildingType (
    ID INTEGER PRIMARY KEY,
    BuildingType TEXT NOT NULL
);
CREATE TABLE EngageLookupVintage (
    ID INTEGER PRIMARY KEY,
    Vintage TEXT NOT NULL
);
CREATE TABLE EngageLookupHVACPrototype (
    ID INTEGER PRIMARY KEY,
    HVACPrototype TEXT NOT NULL
);
INSERT INTO EngageLookupBuildingType (ID, BuildingType) VALUES (1, 'Office'), (2, 'Retail'), (3, 'School'), (4, 'Warehouse');
INSERT INTO EngageLookupVintage (ID, Vintage) VALUES (1, 'Before 1978'), (2, '1978-1992'), (3, '1993-2001'), (4, '2002-2005'), (5, 'After 2005');
INSERT INTO EngageLookupHVACPrototype (ID, HVACPrototype) VALUES (1, 'Packaged Single Zone'), (2, 'Packaged VAV'), (3, 'Built-up VAV'), (4, 'Split System');
INSERT INTO EngageLookupMeasureCompatibility (ID, BuildingTypeID, VintageID, HVACPrototypeID) VALUES
    (1, 1, 1, 1), (1, 1, 2, 1), (1, 2, 1, 1), (1, 2, 2, 4),
    (2, 1, 3, 2), (2, 1, 4, 3), (2, 3, 3, 3), (2, 3, 5, 3);
