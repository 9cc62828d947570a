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

-- Sites, named in the header of the pumping-system sheets.
CREATE TABLE Site (
    ID INTEGER PRIMARY KEY,
    Name TEXT
);

-- The pumping-system measure (sheets 1 to 7): one row a measure, with its site, the replacement
-- of each pump (Replacement_0 to 2, a PumpSystemReplacement.ReplacementTypes), the proposed
-- drive (VSD*) and the operating days of each month (OperDays_0 January to 11 December).
CREATE TABLE PumpSystemMeasure (
    ID INTEGER PRIMARY KEY,
    OperatingUnits INTEGER NOT NULL DEFAULT 0,
    HasReplacement INTEGER NOT NULL DEFAULT 0,
    HasVSD INTEGER NOT NULL DEFAULT 0,
    NumOperModes INTEGER NOT NULL DEFAULT 0,
    ReportMessages TEXT,
    Name TEXT,
    FluidType TEXT,
    PumpSystemType INTEGER NOT NULL DEFAULT 0,
    NumPumps INTEGER NOT NULL DEFAULT 0,
    City INTEGER NOT NULL DEFAULT 0,
    PumpConfiguration INTEGER NOT NULL DEFAULT 0,
    ControlType INTEGER NOT NULL DEFAULT 0,
    PumpingApplication INTEGER NOT NULL DEFAULT 0,
    ControlParameter INTEGER NOT NULL DEFAULT 0,
    Setpoint DOUBLE NOT NULL DEFAULT 0,
    SetpointCorrection DOUBLE NOT NULL DEFAULT 0,
    FluidTemp DOUBLE NOT NULL DEFAULT 0,
    FluidSpecificGravity DOUBLE NOT NULL DEFAULT 0,
    Flow DOUBLE NOT NULL DEFAULT 0,
    TotalDevelopedHead DOUBLE NOT NULL DEFAULT 0,
    StaticHead DOUBLE NOT NULL DEFAULT 0,
    SupplyPressure DOUBLE NOT NULL DEFAULT 0,
    SuctionLiftCoefficient DOUBLE NOT NULL DEFAULT 0,
    SystemFrictionalLossCoefficient DOUBLE NOT NULL DEFAULT 0,
    IsVariableSuctionLift INTEGER NOT NULL DEFAULT 0,
    SuctionLiftFlow_0 DOUBLE NOT NULL DEFAULT 0,
    SuctionLiftFlow_1 DOUBLE NOT NULL DEFAULT 0,
    SuctionLiftFlow_2 DOUBLE NOT NULL DEFAULT 0,
    SuctionLiftFlow_3 DOUBLE NOT NULL DEFAULT 0,
    SuctionLiftFlow_4 DOUBLE NOT NULL DEFAULT 0,
    SuctionLiftFlow_5 DOUBLE NOT NULL DEFAULT 0,
    VariableSuctionLift_0 DOUBLE NOT NULL DEFAULT 0,
    VariableSuctionLift_1 DOUBLE NOT NULL DEFAULT 0,
    VariableSuctionLift_2 DOUBLE NOT NULL DEFAULT 0,
    VariableSuctionLift_3 DOUBLE NOT NULL DEFAULT 0,
    VariableSuctionLift_4 DOUBLE NOT NULL DEFAULT 0,
    VariableSuctionLift_5 DOUBLE NOT NULL DEFAULT 0,
    Replacement_0 INTEGER NOT NULL DEFAULT 0,
    Replacement_1 INTEGER NOT NULL DEFAULT 0,
    Replacement_2 INTEGER NOT NULL DEFAULT 0,
    VSDPumpID TEXT,
    VSDFullLoadEfficiency DOUBLE NOT NULL DEFAULT 0,
    VSDMinOperatingSpeed DOUBLE NOT NULL DEFAULT 0,
    VSDEfficiencyMinSpeed DOUBLE NOT NULL DEFAULT 0,
    VSDSetpoint DOUBLE NOT NULL DEFAULT 0,
    VSDSetpointCorrection DOUBLE NOT NULL DEFAULT 0,
    VSDControlParameter INTEGER NOT NULL DEFAULT 0,
    OperDays_0 INTEGER NOT NULL DEFAULT 0,
    OperDays_1 INTEGER NOT NULL DEFAULT 0,
    OperDays_2 INTEGER NOT NULL DEFAULT 0,
    OperDays_3 INTEGER NOT NULL DEFAULT 0,
    OperDays_4 INTEGER NOT NULL DEFAULT 0,
    OperDays_5 INTEGER NOT NULL DEFAULT 0,
    OperDays_6 INTEGER NOT NULL DEFAULT 0,
    OperDays_7 INTEGER NOT NULL DEFAULT 0,
    OperDays_8 INTEGER NOT NULL DEFAULT 0,
    OperDays_9 INTEGER NOT NULL DEFAULT 0,
    OperDays_10 INTEGER NOT NULL DEFAULT 0,
    OperDays_11 INTEGER NOT NULL DEFAULT 0
);

-- The pumps of a pumping-system measure: LineItem 1 to 3 the existing pumps, 11 to 13 the
-- proposed ones, each with its drive motor, its user-defined curve points and its curve
-- coefficients (PumpSystem.Coefficients).
CREATE TABLE PumpSystemDetails (
    ID INTEGER NOT NULL,
    LineItem INTEGER NOT NULL,
    PumpID TEXT,
    Manufacturer TEXT,
    Model TEXT,
    SerialNum TEXT,
    PumpType INTEGER NOT NULL DEFAULT 0,
    NumOfStages INTEGER NOT NULL DEFAULT 0,
    Flow DOUBLE NOT NULL DEFAULT 0,
    TotalDevelopedHead DOUBLE NOT NULL DEFAULT 0,
    Efficiency DOUBLE NOT NULL DEFAULT 0,
    PumpDischargePressure DOUBLE NOT NULL DEFAULT 0,
    PumpCurveType INTEGER NOT NULL DEFAULT 0,
    UDFlow_0 DOUBLE NOT NULL DEFAULT 0,
    UDFlow_1 DOUBLE NOT NULL DEFAULT 0,
    UDFlow_2 DOUBLE NOT NULL DEFAULT 0,
    UDFlow_3 DOUBLE NOT NULL DEFAULT 0,
    UDFlow_4 DOUBLE NOT NULL DEFAULT 0,
    UDFlow_5 DOUBLE NOT NULL DEFAULT 0,
    UDTotalDevelopedHead_0 DOUBLE NOT NULL DEFAULT 0,
    UDTotalDevelopedHead_1 DOUBLE NOT NULL DEFAULT 0,
    UDTotalDevelopedHead_2 DOUBLE NOT NULL DEFAULT 0,
    UDTotalDevelopedHead_3 DOUBLE NOT NULL DEFAULT 0,
    UDTotalDevelopedHead_4 DOUBLE NOT NULL DEFAULT 0,
    UDTotalDevelopedHead_5 DOUBLE NOT NULL DEFAULT 0,
    UDEfficiency_0 DOUBLE NOT NULL DEFAULT 0,
    UDEfficiency_1 DOUBLE NOT NULL DEFAULT 0,
    UDEfficiency_2 DOUBLE NOT NULL DEFAULT 0,
    UDEfficiency_3 DOUBLE NOT NULL DEFAULT 0,
    UDEfficiency_4 DOUBLE NOT NULL DEFAULT 0,
    UDEfficiency_5 DOUBLE NOT NULL DEFAULT 0,
    UDUse_0 INTEGER NOT NULL DEFAULT 0,
    UDUse_1 INTEGER NOT NULL DEFAULT 0,
    UDUse_2 INTEGER NOT NULL DEFAULT 0,
    UDUse_3 INTEGER NOT NULL DEFAULT 0,
    UDUse_4 INTEGER NOT NULL DEFAULT 0,
    UDUse_5 INTEGER NOT NULL DEFAULT 0,
    Coefficient_0 DOUBLE NOT NULL DEFAULT 0,
    Coefficient_1 DOUBLE NOT NULL DEFAULT 0,
    Coefficient_2 DOUBLE NOT NULL DEFAULT 0,
    Coefficient_3 DOUBLE NOT NULL DEFAULT 0,
    Coefficient_4 DOUBLE NOT NULL DEFAULT 0,
    Coefficient_5 DOUBLE NOT NULL DEFAULT 0,
    Coefficient_6 DOUBLE NOT NULL DEFAULT 0,
    Coefficient_7 DOUBLE NOT NULL DEFAULT 0,
    Coefficient_8 DOUBLE NOT NULL DEFAULT 0,
    Coefficient_9 DOUBLE NOT NULL DEFAULT 0,
    MotorManufacturer TEXT,
    MotorModel TEXT,
    MotorEfficiency DOUBLE NOT NULL DEFAULT 0,
    MotorHP DOUBLE NOT NULL DEFAULT 0,
    MotorSpeed DOUBLE NOT NULL DEFAULT 0,
    MotorServiceFactor DOUBLE NOT NULL DEFAULT 0,
    MotorEnclosureType INTEGER NOT NULL DEFAULT 0
);

-- The operating modes of a pumping-system measure: LineItem 1 to 9 the existing ones, 11 to 19
-- the proposed ones; hours a day by month (Profile_0 to 11), the pumps that run (IsActive_0 to
-- 2) and the combined head curve of parallel or series pumps.
CREATE TABLE PumpSystemOperMode (
    ID INTEGER NOT NULL,
    LineItem INTEGER NOT NULL,
    ModeName TEXT,
    IsOnPeak INTEGER NOT NULL DEFAULT 0,
    AvgFlowRate DOUBLE NOT NULL DEFAULT 0,
    HoursPerYear INTEGER NOT NULL DEFAULT 0,
    GallonsPerYear DOUBLE NOT NULL DEFAULT 0,
    Profile_0 INTEGER NOT NULL DEFAULT 0,
    Profile_1 INTEGER NOT NULL DEFAULT 0,
    Profile_2 INTEGER NOT NULL DEFAULT 0,
    Profile_3 INTEGER NOT NULL DEFAULT 0,
    Profile_4 INTEGER NOT NULL DEFAULT 0,
    Profile_5 INTEGER NOT NULL DEFAULT 0,
    Profile_6 INTEGER NOT NULL DEFAULT 0,
    Profile_7 INTEGER NOT NULL DEFAULT 0,
    Profile_8 INTEGER NOT NULL DEFAULT 0,
    Profile_9 INTEGER NOT NULL DEFAULT 0,
    Profile_10 INTEGER NOT NULL DEFAULT 0,
    Profile_11 INTEGER NOT NULL DEFAULT 0,
    IsActive_0 INTEGER NOT NULL DEFAULT 0,
    IsActive_1 INTEGER NOT NULL DEFAULT 0,
    IsActive_2 INTEGER NOT NULL DEFAULT 0,
    CombinedCoefficient_0 DOUBLE NOT NULL DEFAULT 0,
    CombinedCoefficient_1 DOUBLE NOT NULL DEFAULT 0,
    CombinedCoefficient_2 DOUBLE NOT NULL DEFAULT 0,
    CombinedCoefficient_3 DOUBLE NOT NULL DEFAULT 0,
    CombinedCoefficient_4 DOUBLE NOT NULL DEFAULT 0
);

-- The cities of sheet 1 (one for each California climate zone, in zone order) and the first day
-- (month/day) and hours of the three-day peak demand period there.
CREATE TABLE WeatherZone (
    ID INTEGER PRIMARY KEY,
    Name TEXT NOT NULL,
    DemandHours TEXT NOT NULL
);
INSERT INTO WeatherZone (ID, Name, DemandHours) VALUES
    (1, 'Arcata', '8/31 14:00-17:00'),
    (2, 'Santa Rosa', '7/9 14:00-17:00'),
    (3, 'Oakland', '9/1 14:00-17:00'),
    (4, 'San Jose', '7/23 14:00-17:00'),
    (5, 'Santa Maria', '9/8 14:00-17:00'),
    (6, 'Torrance', '9/15 14:00-17:00'),
    (7, 'San Diego', '9/15 14:00-17:00'),
    (8, 'Fullerton', '9/1 14:00-17:00'),
    (9, 'Burbank', '7/30 14:00-17:00'),
    (10, 'Riverside', '8/5 14:00-17:00'),
    (11, 'Red Bluff', '7/16 14:00-17:00'),
    (12, 'Sacramento', '7/16 14:00-17:00'),
    (13, 'Fresno', '7/15 14:00-17:00'),
    (14, 'Palmdale', '7/22 14:00-17:00'),
    (15, 'Palm Springs', '7/29 14:00-17:00'),
    (16, 'Blue Canyon', '7/22 14:00-17:00');

-- Pump efficiency (percent) by design flow (gpm) for each centrifugal pump type
-- (PumpSystem.PumpTypes 1 to 10): the average pump (Type<n>_Avg) and the best available
-- (Type<n>_Max); 0 outside the flows a type is built for.
CREATE TABLE PumpSystemEfficiency (
    FlowRate DOUBLE PRIMARY KEY,
    Type1_Avg DOUBLE NOT NULL DEFAULT 0,
    Type1_Max DOUBLE NOT NULL DEFAULT 0,
    Type2_Avg DOUBLE NOT NULL DEFAULT 0,
    Type2_Max DOUBLE NOT NULL DEFAULT 0,
    Type3_Avg DOUBLE NOT NULL DEFAULT 0,
    Type3_Max DOUBLE NOT NULL DEFAULT 0,
    Type4_Avg DOUBLE NOT NULL DEFAULT 0,
    Type4_Max DOUBLE NOT NULL DEFAULT 0,
    Type5_Avg DOUBLE NOT NULL DEFAULT 0,
    Type5_Max DOUBLE NOT NULL DEFAULT 0,
    Type6_Avg DOUBLE NOT NULL DEFAULT 0,
    Type6_Max DOUBLE NOT NULL DEFAULT 0,
    Type7_Avg DOUBLE NOT NULL DEFAULT 0,
    Type7_Max DOUBLE NOT NULL DEFAULT 0,
    Type8_Avg DOUBLE NOT NULL DEFAULT 0,
    Type8_Max DOUBLE NOT NULL DEFAULT 0,
    Type9_Avg DOUBLE NOT NULL DEFAULT 0,
    Type9_Max DOUBLE NOT NULL DEFAULT 0,
    Type10_Avg DOUBLE NOT NULL DEFAULT 0,
    Type10_Max DOUBLE NOT NULL DEFAULT 0
);
INSERT INTO PumpSystemEfficiency (FlowRate, Type1_Avg, Type1_Max, Type2_Avg, Type2_Max, Type3_Avg, Type3_Max, Type4_Avg, Type4_Max, Type5_Avg, Type5_Max, Type6_Avg, Type6_Max, Type7_Avg, Type7_Max, Type8_Avg, Type8_Max, Type9_Avg, Type9_Max, Type10_Avg, Type10_Max) VALUES
    (50, 32, 38, 35, 41, 0, 0, 0, 0, 36, 42, 40, 46, 0, 0, 0, 0, 40, 46, 0, 0),
    (100, 42, 48, 45, 51, 0, 0, 0, 0, 46, 52, 50, 56, 0, 0, 0, 0, 50, 56, 0, 0),
    (200, 52, 58, 55, 61, 57, 63, 0, 0, 56, 62, 60, 66, 0, 0, 0, 0, 60, 66, 0, 0),
    (300, 57, 63, 60, 66, 62, 68, 0, 0, 61, 67, 65, 71, 0, 0, 67, 73, 65, 71, 0, 0),
    (500, 62, 68, 65, 71, 67, 73, 68, 74, 66, 72, 70, 76, 0, 0, 72, 78, 70, 76, 0, 0),
    (750, 65, 71, 68, 74, 70, 76, 71, 77, 69, 75, 73, 79, 0, 0, 75, 81, 73, 79, 0, 0),
    (1000, 67, 73, 70, 76, 72, 78, 73, 79, 71, 77, 75, 81, 72, 78, 77, 83, 75, 81, 76, 82),
    (1500, 69, 75, 72, 78, 74, 80, 75, 81, 73, 79, 77, 83, 74, 80, 79, 85, 77, 83, 78, 84),
    (2000, 71, 77, 74, 80, 76, 82, 77, 83, 75, 81, 79, 85, 76, 82, 81, 87, 79, 85, 80, 86),
    (3000, 72, 78, 75, 81, 77, 83, 78, 84, 76, 82, 80, 86, 77, 83, 82, 88, 80, 86, 81, 87),
    (5000, 74, 80, 77, 83, 79, 85, 80, 86, 0, 0, 82, 88, 79, 85, 84, 90, 82, 88, 83, 89),
    (7500, 0, 0, 78, 84, 80, 86, 81, 87, 0, 0, 0, 0, 80, 86, 85, 91, 83, 89, 84, 90),
    (10000, 0, 0, 79, 85, 81, 87, 82, 88, 0, 0, 0, 0, 81, 87, 86, 92, 84, 90, 85, 91),
    (20000, 0, 0, 0, 0, 82, 88, 83, 89, 0, 0, 0, 0, 82, 88, 87, 92, 85, 91, 86, 92),
    (50000, 0, 0, 0, 0, 0, 0, 84, 90, 0, 0, 0, 0, 83, 89, 88, 92, 0, 0, 87, 92);

-- Variable speed drive efficiency (percent) by speed (percent of full speed), and the same
-- relative to full speed (NormalizedEfficiency, percent).
CREATE TABLE PumpSystemVSDPerformance (
    SpeedFraction DOUBLE PRIMARY KEY,
    VSDEfficiency DOUBLE NOT NULL DEFAULT 0,
    NormalizedEfficiency DOUBLE NOT NULL DEFAULT 0
);
INSERT INTO PumpSystemVSDPerformance (SpeedFraction, VSDEfficiency, NormalizedEfficiency) VALUES
    (10, 70, 72.2),
    (20, 82, 84.5),
    (30, 88, 90.7),
    (40, 91, 93.8),
    (50, 93, 95.9),
    (60, 94.5, 97.4),
    (70, 95.5, 98.5),
    (80, 96.2, 99.2),
    (90, 96.8, 99.8),
    (100, 97, 100.0);

-- EPACT (1992) minimum nominal full-load efficiencies (percent) of general purpose motors by HP,
-- enclosure (0 open drip-proof, 1 totally enclosed fan-cooled) and speed (rpm); EPACT covers 1 to
-- 200 HP.
CREATE TABLE MotorEfficiency (
    HP DOUBLE NOT NULL,
    Enclosure INTEGER NOT NULL,
    Speed DOUBLE NOT NULL,
    Efficiency DOUBLE NOT NULL
);
INSERT INTO MotorEfficiency (HP, Enclosure, Speed, Efficiency) VALUES
    (1, 0, 1800, 82.5),
    (1, 0, 1200, 80.0),
    (1.5, 0, 3600, 82.5),
    (1.5, 0, 1800, 84.0),
    (1.5, 0, 1200, 84.0),
    (2, 0, 3600, 84.0),
    (2, 0, 1800, 84.0),
    (2, 0, 1200, 85.5),
    (3, 0, 3600, 84.0),
    (3, 0, 1800, 86.5),
    (3, 0, 1200, 86.5),
    (5, 0, 3600, 85.5),
    (5, 0, 1800, 87.5),
    (5, 0, 1200, 87.5),
    (7.5, 0, 3600, 87.5),
    (7.5, 0, 1800, 88.5),
    (7.5, 0, 1200, 88.5),
    (10, 0, 3600, 88.5),
    (10, 0, 1800, 89.5),
    (10, 0, 1200, 90.2),
    (15, 0, 3600, 89.5),
    (15, 0, 1800, 91.0),
    (15, 0, 1200, 90.2),
    (20, 0, 3600, 90.2),
    (20, 0, 1800, 91.0),
    (20, 0, 1200, 91.0),
    (25, 0, 3600, 91.0),
    (25, 0, 1800, 91.7),
    (25, 0, 1200, 91.7),
    (30, 0, 3600, 91.0),
    (30, 0, 1800, 92.4),
    (30, 0, 1200, 92.4),
    (40, 0, 3600, 91.7),
    (40, 0, 1800, 93.0),
    (40, 0, 1200, 93.0),
    (50, 0, 3600, 92.4),
    (50, 0, 1800, 93.0),
    (50, 0, 1200, 93.0),
    (60, 0, 3600, 93.0),
    (60, 0, 1800, 93.6),
    (60, 0, 1200, 93.6),
    (75, 0, 3600, 93.0),
    (75, 0, 1800, 94.1),
    (75, 0, 1200, 93.6),
    (100, 0, 3600, 93.0),
    (100, 0, 1800, 94.1),
    (100, 0, 1200, 94.1),
    (125, 0, 3600, 93.6),
    (125, 0, 1800, 94.5),
    (125, 0, 1200, 94.1),
    (150, 0, 3600, 93.6),
    (150, 0, 1800, 95.0),
    (150, 0, 1200, 94.5),
    (200, 0, 3600, 94.5),
    (200, 0, 1800, 95.0),
    (200, 0, 1200, 94.5),
    (1, 1, 3600, 75.5),
    (1, 1, 1800, 82.5),
    (1, 1, 1200, 80.0),
    (1.5, 1, 3600, 82.5),
    (1.5, 1, 1800, 84.0),
    (1.5, 1, 1200, 85.5),
    (2, 1, 3600, 84.0),
    (2, 1, 1800, 84.0),
    (2, 1, 1200, 86.5),
    (3, 1, 3600, 85.5),
    (3, 1, 1800, 87.5),
    (3, 1, 1200, 87.5),
    (5, 1, 3600, 87.5),
    (5, 1, 1800, 87.5),
    (5, 1, 1200, 87.5),
    (7.5, 1, 3600, 88.5),
    (7.5, 1, 1800, 89.5),
    (7.5, 1, 1200, 89.5),
    (10, 1, 3600, 89.5),
    (10, 1, 1800, 89.5),
    (10, 1, 1200, 89.5),
    (15, 1, 3600, 90.2),
    (15, 1, 1800, 91.0),
    (15, 1, 1200, 90.2),
    (20, 1, 3600, 90.2),
    (20, 1, 1800, 91.0),
    (20, 1, 1200, 90.2),
    (25, 1, 3600, 91.0),
    (25, 1, 1800, 92.4),
    (25, 1, 1200, 91.7),
    (30, 1, 3600, 91.0),
    (30, 1, 1800, 92.4),
    (30, 1, 1200, 91.7),
    (40, 1, 3600, 91.7),
    (40, 1, 1800, 93.0),
    (40, 1, 1200, 93.0),
    (50, 1, 3600, 92.4),
    (50, 1, 1800, 93.0),
    (50, 1, 1200, 93.0),
    (60, 1, 3600, 93.0),
    (60, 1, 1800, 93.6),
    (60, 1, 1200, 93.6),
    (75, 1, 3600, 93.0),
    (75, 1, 1800, 94.1),
    (75, 1, 1200, 93.6),
    (100, 1, 3600, 93.6),
    (100, 1, 1800, 94.5),
    (100, 1, 1200, 94.1),
    (125, 1, 3600, 94.5),
    (125, 1, 1800, 94.5),
    (125, 1, 1200, 94.1),
    (150, 1, 3600, 94.5),
    (150, 1, 1800, 95.0),
    (150, 1, 1200, 95.0),
    (200, 1, 3600, 95.0),
    (200, 1, 1800, 95.0),
    (200, 1, 1200, 95.0);
