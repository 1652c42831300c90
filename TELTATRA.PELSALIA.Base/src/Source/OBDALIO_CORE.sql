-- The core database (reference data) of every program: the schema of the tables that
-- CoreDataContext maps and of the raw tables read by name (load-together charts), with the
-- start-up rows and a handful of real dangerous goods per regulation. The build turns this
-- script into Source/OBDALIO_CORE.sdf, a SQLite file opened through the SQL Server Compact
-- stand-in (stubs/System.Data.SqlServerCe).
BEGIN TRANSACTION;

CREATE TABLE OBDALIO_AIRPORTLIST (
    AIRPORTLIST_ID INTEGER PRIMARY KEY,
    AIRPORTLIST_COUNTRY_ID int NOT NULL,
    AIRPORTLIST_NAME_DE nvarchar,
    AIRPORTLIST_CITY_DE nvarchar,
    AIRPORTLIST_IATA_CODE nvarchar,
    AIRPORTLIST_ICAO_CODE nvarchar
);
CREATE TABLE OBDALIO_CITY (
    CITY_ID INTEGER PRIMARY KEY,
    CITY_ZIPCODE nvarchar,
    CITY_NAME nvarchar,
    CITY_STATE_SHORTCUT nvarchar,
    CITY_STATE_DE nvarchar,
    CITY_STATE_FR nvarchar,
    CITY_STATE_IT nvarchar,
    CITY_COUNTRY nvarchar
);
CREATE TABLE OBDALIO_CLT_COUNTRY (
    COUNTRY_ID INTEGER PRIMARY KEY,
    COUNTRY_TWOLETTERCODE nvarchar,
    COUNTRY_ENGLISHNAME nvarchar,
    COUNTRY_DISTRIBUTOR_ID int
);
CREATE TABLE OBDALIO_CLT_PERSONFUNCTION (
    PERSONFUNCTION_ID INTEGER PRIMARY KEY,
    PERSONFUNCTION_NAME_STRING_ID int NOT NULL
);
CREATE TABLE OBDALIO_CLT_PERSONFUNCTION_STRING (
    STRING_ID INTEGER PRIMARY KEY,
    STRING_EN nvarchar,
    STRING_FR nvarchar,
    STRING_DE nvarchar
);
CREATE TABLE OBDALIO_CLT_PERSONTYPE (
    PERSONTYPE_ID INTEGER PRIMARY KEY,
    PERSONTYPE_NAME_STRING_ID int NOT NULL
);
CREATE TABLE OBDALIO_CLT_PERSONTYPE_STRING (
    STRING_ID INTEGER PRIMARY KEY,
    STRING_EN nvarchar,
    STRING_FR nvarchar,
    STRING_DE nvarchar
);
CREATE TABLE OBDALIO_CLT_SHIPPINGPAPERLAYOUT (
    SHIPPINGPAPERLAYOUT_ID INTEGER PRIMARY KEY,
    SHIPPINGPAPERLAYOUT_TRANSPORT_MODE int NOT NULL,
    SHIPPINGPAPERLAYOUT_NAME_STRING_ID int NOT NULL,
    SHIPPINGPAPERLAYOUT_DESCRIPTION_STRING_ID int NOT NULL,
    SHIPPINGPAPERLAYOUT_DEFAULT_TITLE_STRING_ID int NOT NULL,
    SHIPPINGPAPERLAYOUT_COUNTRY_FILTER nvarchar,
    SHIPPINGPAPERLAYOUT_COMPANY_FILTER nvarchar,
    SHIPPINGPAPERLAYOUT_DANGEROUS_GOODS_FILTER nvarchar,
    SHIPPINGPAPERLAYOUT_FILENAME nvarchar,
    SHIPPINGPAPERLAYOUT_IS_DEFAULT_LAYOUT bit NOT NULL
);
CREATE TABLE OBDALIO_CLT_SHIPPINGPAPERLAYOUT_STRING (
    STRING_ID INTEGER PRIMARY KEY,
    STRING_EN nvarchar,
    STRING_FR nvarchar,
    STRING_DE nvarchar,
    STRING_IT nvarchar
);
CREATE TABLE OBDALIO_CLT_TITLE (
    TITLE_ID INTEGER PRIMARY KEY,
    TITLE_NAME_STRING_ID int NOT NULL,
    TITLE_LETTER_STRING_ID int NOT NULL,
    TITLE_IS_PERSON_TITLE bit NOT NULL
);
CREATE TABLE OBDALIO_CLT_TITLE_STRING (
    STRING_ID INTEGER PRIMARY KEY,
    STRING_EN nvarchar,
    STRING_FR nvarchar,
    STRING_DE nvarchar
);
CREATE TABLE OBDALIO_CUSTOMFIELD (
    CUSTOMFIELD_ID INTEGER PRIMARY KEY,
    CUSTOMFIELD_ASSIGNED_TABLE_NAME nvarchar,
    CUSTOMFIELD_ASSIGNED_TABLE_ITEM_ID int NOT NULL,
    CUSTOMFIELD_REFERENCE_NAME nvarchar,
    CUSTOMFIELD_DATA_TYPE nvarchar,
    CUSTOMFIELD_DESCRIPTION_STRING_ID int NOT NULL,
    CUSTOMFIELD_IS_MANDATORY bit NOT NULL,
    CUSTOMFIELD_DELETED bit NOT NULL
);
CREATE TABLE OBDALIO_CUSTOMFIELD_STRING (
    STRING_ID INTEGER PRIMARY KEY,
    STRING_EN nvarchar,
    STRING_FR nvarchar,
    STRING_DE nvarchar
);
CREATE TABLE OBDALIO_DISTRIBUTOR (
    DISTRIBUTOR_ID INTEGER PRIMARY KEY,
    DISTRIBUTOR_SHORTCUT nvarchar,
    DISTRIBUTOR_FULLNAME nvarchar,
    DISTRIBUTOR_HOMEPAGE nvarchar,
    DISTRIBUTOR_EMAIL nvarchar,
    DISTRIBUTOR_CULTURE nvarchar
);
CREATE TABLE OBDALIO_REG_HAZARDSUBSTANCE (
    HAZARDSUBSTANCE_ID INTEGER PRIMARY KEY,
    HAZARDSUBSTANCE_NAME_STRING_ID int NOT NULL,
    HAZARDSUBSTANCE_CAS_NUMBER nvarchar
);
CREATE TABLE OBDALIO_REG_HAZARDSUBSTANCE_STRING (
    STRING_ID INTEGER PRIMARY KEY,
    STRING_EN nvarchar,
    STRING_FR nvarchar,
    STRING_DE nvarchar
);
CREATE TABLE OBDALIO_GLOSSARY (
    GLOSSARY_ID INTEGER PRIMARY KEY,
    GLOSSARY_TERM nvarchar,
    GLOSSARY_DEFINITION nvarchar,
    GLOSSARY_LANGUAGE_ID int NOT NULL
);
CREATE TABLE OBDALIO_INSTALLATIONTYPE (
    INSTALLATIONTYPE_ID INTEGER PRIMARY KEY,
    INSTALLATIONTYPE_NAME nvarchar
);
CREATE TABLE OBDALIO_LANGUAGE (
    LANGUAGE_ID INTEGER PRIMARY KEY,
    LANGUAGE_CODE_ISO_639 nvarchar,
    LANGUAGE_NAME nvarchar
);
CREATE TABLE OBDALIO_LICENSEPRODUCT (
    LICENSEPRODUCT_ID INTEGER PRIMARY KEY,
    LICENSEPRODUCT_SOFTWAREPRODUCT_ID int NOT NULL,
    LICENSEPRODUCT_LICENSETYPE_ID int NOT NULL,
    LICENSEPRODUCT_INSTALLATIONTYPE_ID int NOT NULL,
    LICENSEPRODUCT_IS_USER_LICENSE bit NOT NULL,
    LICENSEPRODUCT_PERIOD_TIME_IN_MONTHS int NOT NULL,
    LICENSEPRODUCT_PRICE_PER_PERIOD_CHF float NOT NULL,
    LICENSEPRODUCT_PRICE_PER_PERIOD_EUR float NOT NULL
);
CREATE TABLE OBDALIO_LICENSEPRODUCT_STRING (
    STRING_ID INTEGER PRIMARY KEY,
    STRING_EN nvarchar,
    STRING_FR nvarchar,
    STRING_DE nvarchar
);
CREATE TABLE OBDALIO_LICENSETYPE (
    LICENSETYPE_ID INTEGER PRIMARY KEY,
    LICENSETYPE_NAME nvarchar
);
CREATE TABLE OBDALIO_MESSAGE (
    MESSAGE_ID INTEGER PRIMARY KEY,
    MESSAGE_REFERENCE nvarchar,
    MESSAGE_ICON int NOT NULL,
    MESSAGE_TEXT_STRING_ID int NOT NULL,
    MESSAGE_CAPTION_STRING_ID int NOT NULL
);
CREATE TABLE OBDALIO_MESSAGE_STRING (
    STRING_ID INTEGER PRIMARY KEY,
    STRING_EN nvarchar,
    STRING_FR nvarchar,
    STRING_DE nvarchar
);
CREATE TABLE OBDALIO_REGULATION (
    REGULATION_ID INTEGER PRIMARY KEY,
    REGULATION_TRANSPORT_MODE int NOT NULL,
    REGULATION_NAME nvarchar,
    REGULATION_VERSION nvarchar,
    REGULATION_MANDATORY datetime
);
CREATE TABLE OBDALIO_REG_ADR_DGLIST (
    DGLIST_ID INTEGER PRIMARY KEY,
    DGLIST_ACCEPTANCE int NOT NULL,
    DGLIST_UN_NUMBER nvarchar,
    DGLIST_PROPER_SHIPPING_NAME_DE nvarchar,
    DGLIST_PROPER_SHIPPING_NAME_EN nvarchar,
    DGLIST_ADDITIONAL_DESCRIPTION_DE nvarchar,
    DGLIST_ADDITIONAL_DESCRIPTION_EN nvarchar,
    DGLIST_CLASS_ID int,
    DGLIST_PACKING_GROUP nvarchar,
    DGLIST_LABELS nvarchar,
    DGLIST_MARINE_POLLUTANT bit NOT NULL,
    DGLIST_EXCEPTEDQUANTITY_ID int,
    DGLIST_LIMITED_QUANTITY nvarchar,
    DGLIST_SPECIAL_PROVISIONS nvarchar,
    DGLIST_REMOVED datetime,
    DGLIST_PROPER_SHIPPING_NAME_FR nvarchar,
    DGLIST_ADDITIONAL_DESCRIPTION_FR nvarchar,
    DGLIST_PROPER_SHIPPING_NAME_IT nvarchar,
    DGLIST_ADDITIONAL_DESCRIPTION_IT nvarchar,
    DGLIST_PROPER_SHIPPING_NAME_CZ nvarchar,
    DGLIST_ADDITIONAL_DESCRIPTION_CZ nvarchar,
    DGLIST_HIGH_RISK bit NOT NULL,
    DGLIST_OBJECT bit NOT NULL,
    DGLIST_IS_TECHNICAL_NAME_REQUIRED bit NOT NULL,
    DGLIST_IS_NET_EXPLOSIVE_MASS_REQUIRED bit NOT NULL,
    DGLIST_CLASSIFICATIONCODE_CODE nvarchar,
    DGLIST_TRANSPORT_CATEGORY nvarchar,
    DGLIST_EXEMPTION_QUANTITY_MULTIPLIER int NOT NULL,
    DGLIST_EXEMPTION_QUANTITY_UNIT_SYMBOL nvarchar,
    DGLIST_TUNNEL_RESTRICTION_CODE nvarchar,
    DGLIST_HAZARD_NUMBER nvarchar
);
CREATE TABLE OBDALIO_REG_ADR_INSTRUCTIONINWRITING (
    INSTRUCTIONINWRITING_ID INTEGER PRIMARY KEY,
    INSTRUCTIONINWRITING_COUNTRY_ID int NOT NULL,
    INSTRUCTIONINWRITING_LANGUAGE_ID int NOT NULL,
    INSTRUCTIONINWRITING_LAST_MODIFIED_DATE datetime,
    INSTRUCTIONINWRITING_IS_UNECE_VERSION bit NOT NULL,
    INSTRUCTIONINWRITING_PDF_FILENAME nvarchar
);
CREATE TABLE OBDALIO_REG_CLASS (
    CLASS_ID INTEGER PRIMARY KEY,
    CLASS_NUMBER nvarchar,
    CLASS_NAME nvarchar
);
CREATE TABLE OBDALIO_REG_EXCEPTEDQUANTITY (
    EXCEPTEDQUANTITY_ID INTEGER PRIMARY KEY,
    EXCEPTEDQUANTITY_CODE nvarchar,
    EXCEPTEDQUANTITY_INNER_QUANTITY int NOT NULL,
    EXCEPTEDQUANTITY_OUTER_QUANTITY int NOT NULL,
    EXCEPTEDQUANTITY_UNIT_DECADE int NOT NULL
);
CREATE TABLE OBDALIO_REG_GHSLABEL (
    LABEL_ID INTEGER PRIMARY KEY,
    LABEL_NAME nvarchar,
    LABEL_LAYOUT nvarchar
);
CREATE TABLE OBDALIO_REG_GHS_HAZARD_PHRASE (
    PHRASE_ID INTEGER PRIMARY KEY,
    PHRASE_NUMBER nvarchar,
    PHRASE_EN nvarchar,
    PHRASE_FR nvarchar,
    PHRASE_DE nvarchar
);
CREATE TABLE OBDALIO_REG_GHS_PRECAUTIONARY_PHRASE (
    PHRASE_ID INTEGER PRIMARY KEY,
    PHRASE_NUMBER nvarchar,
    PHRASE_EN nvarchar,
    PHRASE_FR nvarchar,
    PHRASE_DE nvarchar
);
CREATE TABLE OBDALIO_REG_GHS_SIGNALWORD (
    SIGNALWORD_ID INTEGER PRIMARY KEY,
    SIGNALWORD_EN nvarchar,
    SIGNALWORD_FR nvarchar,
    SIGNALWORD_DE nvarchar
);
CREATE TABLE OBDALIO_REG_IATA_AIRLINE (
    AIRLINE_ID INTEGER PRIMARY KEY
);
CREATE TABLE OBDALIO_REG_IATA_DGLIST (
    DGLIST_ID INTEGER PRIMARY KEY,
    DGLIST_ACCEPTANCE int NOT NULL,
    DGLIST_UN_NUMBER nvarchar,
    DGLIST_PROPER_SHIPPING_NAME_DE nvarchar,
    DGLIST_PROPER_SHIPPING_NAME_EN nvarchar,
    DGLIST_ADDITIONAL_DESCRIPTION_DE nvarchar,
    DGLIST_ADDITIONAL_DESCRIPTION_EN nvarchar,
    DGLIST_CLASS_ID int,
    DGLIST_PACKING_GROUP nvarchar,
    DGLIST_LABELS nvarchar,
    DGLIST_MARINE_POLLUTANT bit NOT NULL,
    DGLIST_EXCEPTEDQUANTITY_ID int,
    DGLIST_LIMITED_QUANTITY nvarchar,
    DGLIST_SPECIAL_PROVISIONS nvarchar,
    DGLIST_REMOVED datetime,
    DGLIST_TECHNICAL_NAME_IS_REQUIRED bit NOT NULL,
    DGLIST_LIMITED_QUANTITY_PACKING_INSTRUCTION nvarchar,
    DGLIST_PACKING_INSTRUCTION nvarchar,
    DGLIST_NET_QUANTITY nvarchar,
    DGLIST_PACKING_INSTRUCTION_CAO nvarchar,
    DGLIST_NET_QUANTITY_CAO nvarchar,
    DGLIST_ERG_CODE nvarchar
);
CREATE TABLE OBDALIO_REG_IATA_PACKINGINSTRUCTION (
    PACKINGINSTRUCTION_ID INTEGER PRIMARY KEY,
    PACKINGINSTRUCTION_NUMBER nvarchar,
    PACKINGINSTRUCTION_GENERAL_REQUIREMENTS bit NOT NULL,
    PACKINGINSTRUCTION_COMPATIBILITY_REQUIREMENTS nvarchar,
    PACKINGINSTRUCTION_CLOSURE_REQUIREMENTS nvarchar,
    PACKINGINSTRUCTION_IS_SINGLE_PACKAGING_PERMITTED bit NOT NULL,
    TotalNetQuantityPerPackagePassengerAircraftText nvarchar,
    TotalNetQuantityPerPackageCargoAircraftOnlyText nvarchar
);
CREATE TABLE OBDALIO_REG_IATA_QUANTITYPERINNERPACKAGE_ITEM (
    ITEM_ID INTEGER PRIMARY KEY,
    ITEM_PACKINGINSTRUCTION_ID int NOT NULL,
    NetQuantityPerInnerPackageText nvarchar,
    ITEM_INNERPACKAGETYPENAME_STRING_ID int NOT NULL
);
CREATE TABLE OBDALIO_REG_IATA_SPECIALPROVISIONAIRLINE (
    SPECIALPROVISIONAIRLINE_ID INTEGER PRIMARY KEY,
    SPECIALPROVISIONAIRLINE_AIRLINE_ID int NOT NULL,
    SPECIALPROVISIONAIRLINE_INDEX int NOT NULL,
    SPECIALPROVISIONAIRLINE_TEXT_DE nvarchar
);
CREATE TABLE OBDALIO_REG_IATA_SPECIALPROVISIONSTATE (
    SPECIALPROVISIONSTATE_ID INTEGER PRIMARY KEY,
    SPECIALPROVISIONSTATE_STATE_ID int NOT NULL,
    SPECIALPROVISIONSTATE_INDEX int NOT NULL,
    SPECIALPROVISIONSTATE_TEXT_DE nvarchar
);
CREATE TABLE OBDALIO_REG_IATA_STATE (
    STATE_ID INTEGER PRIMARY KEY,
    STATE_CODE nvarchar,
    STATE_COUNTRY_ID int NOT NULL
);
CREATE TABLE OBDALIO_REG_INNERPACKAGETYPENAME_STRING (
    STRING_ID INTEGER PRIMARY KEY,
    STRING_EN nvarchar,
    STRING_FR nvarchar,
    STRING_DE nvarchar
);
CREATE TABLE SpecialProvisionAirlinePackingInstructionAirs (
    SpecialProvisionAirline_ID int NOT NULL,
    PackingInstructionAir_ID int NOT NULL,
    PRIMARY KEY (SpecialProvisionAirline_ID, PackingInstructionAir_ID)
);
CREATE TABLE SpecialProvisionStateAirPackingInstructionAirs (
    SpecialProvisionStateAir_ID int NOT NULL,
    PackingInstructionAir_ID int NOT NULL,
    PRIMARY KEY (SpecialProvisionStateAir_ID, PackingInstructionAir_ID)
);
CREATE TABLE OBDALIO_REG_IMDG_DGLIST (
    DGLIST_ID INTEGER PRIMARY KEY,
    DGLIST_ACCEPTANCE int NOT NULL,
    DGLIST_UN_NUMBER nvarchar,
    DGLIST_PROPER_SHIPPING_NAME_DE nvarchar,
    DGLIST_PROPER_SHIPPING_NAME_EN nvarchar,
    DGLIST_ADDITIONAL_DESCRIPTION_DE nvarchar,
    DGLIST_ADDITIONAL_DESCRIPTION_EN nvarchar,
    DGLIST_CLASS_ID int,
    DGLIST_PACKING_GROUP nvarchar,
    DGLIST_LABELS nvarchar,
    DGLIST_MARINE_POLLUTANT bit NOT NULL,
    DGLIST_EXCEPTEDQUANTITY_ID int,
    DGLIST_LIMITED_QUANTITY nvarchar,
    DGLIST_SPECIAL_PROVISIONS nvarchar,
    DGLIST_REMOVED datetime,
    DGLIST_EMS_CODE nvarchar,
    DGLIST_STOWAGE_AND_HANDLING nvarchar,
    DGLIST_SEGREGATION nvarchar
);
CREATE TABLE OBDALIO_REG_IMDG_SEGREGATION_GROUP (
    SEGREGATION_ID INTEGER PRIMARY KEY,
    SEGREGATION_GROUP int NOT NULL,
    SEGREGATION_GROUP_NAME_DE nvarchar,
    SEGREGATION_GROUP_NAME_EN nvarchar,
    SEGREGATION_GROUP_CODE nvarchar
);
CREATE TABLE OBDALIO_REG_LABEL (
    LABEL_ID INTEGER PRIMARY KEY,
    LABEL_NAME nvarchar,
    LABEL_CLASS_ID int,
    LABEL_LAYOUT nvarchar
);
CREATE TABLE OBDALIO_REG_PACKAGECODE (
    PACKAGECODE_ID INTEGER PRIMARY KEY,
    PACKAGECODE_PACKAGETYPE_ID int NOT NULL,
    PACKAGECODE_MATERIAL_STRING_ID int NOT NULL,
    PACKAGECODE_CATEGORY_STRING_ID int NOT NULL,
    PACKAGECODE_CODE nvarchar,
    PACKAGECODE_ADR_SUBSECTION nvarchar
);
CREATE TABLE OBDALIO_REG_PACKAGECODE_STRING (
    STRING_ID INTEGER PRIMARY KEY,
    STRING_EN nvarchar,
    STRING_FR nvarchar,
    STRING_DE nvarchar
);
CREATE TABLE OBDALIO_REG_PACKAGETYPE (
    PACKAGETYPE_ID INTEGER PRIMARY KEY,
    PACKAGETYPE_SINGULAR_STRING_ID int NOT NULL,
    PACKAGETYPE_PLURAL_STRING_ID int NOT NULL,
    PACKAGETYPE_EMPTY_EXPRESSION_STRING_ID int NOT NULL,
    PACKAGETYPE_IS_TANK bit NOT NULL,
    PACKAGETYPE_ADR bit NOT NULL,
    PACKAGETYPE_RID bit NOT NULL,
    PACKAGETYPE_IMDG bit NOT NULL,
    PACKAGETYPE_IATA bit NOT NULL
);
CREATE TABLE OBDALIO_REG_PACKAGETYPE_STRING (
    STRING_ID INTEGER PRIMARY KEY,
    STRING_EN nvarchar,
    STRING_FR nvarchar,
    STRING_DE nvarchar,
    STRING_IT nvarchar
);
CREATE TABLE OBDALIO_REG_RID_DGLIST (
    DGLIST_ID INTEGER PRIMARY KEY,
    DGLIST_ACCEPTANCE int NOT NULL,
    DGLIST_UN_NUMBER nvarchar,
    DGLIST_PROPER_SHIPPING_NAME_DE nvarchar,
    DGLIST_PROPER_SHIPPING_NAME_EN nvarchar,
    DGLIST_ADDITIONAL_DESCRIPTION_DE nvarchar,
    DGLIST_ADDITIONAL_DESCRIPTION_EN nvarchar,
    DGLIST_CLASS_ID int,
    DGLIST_PACKING_GROUP nvarchar,
    DGLIST_LABELS nvarchar,
    DGLIST_MARINE_POLLUTANT bit NOT NULL,
    DGLIST_EXCEPTEDQUANTITY_ID int,
    DGLIST_LIMITED_QUANTITY nvarchar,
    DGLIST_SPECIAL_PROVISIONS nvarchar,
    DGLIST_REMOVED datetime,
    DGLIST_PROPER_SHIPPING_NAME_FR nvarchar,
    DGLIST_ADDITIONAL_DESCRIPTION_FR nvarchar,
    DGLIST_CLASSIFICATIONCODE_CODE nvarchar,
    DGLIST_HAZARD_NUMBER nvarchar
);
CREATE TABLE OBDALIO_SEAPORTLIST (
    SEAPORTLIST_ID INTEGER PRIMARY KEY,
    SEAPORTLIST_NAME_EN nvarchar,
    SEAPORTLIST_COUNTRY nvarchar
);
CREATE TABLE OBDALIO_SOFTWAREPRODUCT (
    SOFTWAREPRODUCT_ID INTEGER PRIMARY KEY,
    SOFTWAREPRODUCT_NAME nvarchar,
    SOFTWAREPRODUCT_SHORTCUT nvarchar
);
CREATE TABLE OBDALIO_TIMEPERIOD_STRING (
    STRING_ID INTEGER PRIMARY KEY,
    STRING_EN nvarchar,
    STRING_FR nvarchar,
    STRING_DE nvarchar
);
CREATE TABLE OBDALIO_UNIT (
    UNIT_ID INTEGER PRIMARY KEY,
    UNIT_TYPE nvarchar,
    UNIT_FULLNAME_STRING_ID int NOT NULL,
    UNIT_SYMBOL nvarchar,
    UNIT_DECADE int NOT NULL
);
CREATE TABLE OBDALIO_UNIT_STRING (
    STRING_ID INTEGER PRIMARY KEY,
    STRING_EN nvarchar,
    STRING_FR nvarchar,
    STRING_DE nvarchar
);

CREATE TABLE OBDALIO_REG_ADR_LTCHART (
    LTCHART_LABEL nvarchar PRIMARY KEY,
    LTCHART_TOLABEL_1 nvarchar,
    LTCHART_TOLABEL_14 nvarchar,
    LTCHART_TOLABEL_15 nvarchar,
    LTCHART_TOLABEL_16 nvarchar,
    LTCHART_TOLABEL_21 nvarchar,
    LTCHART_TOLABEL_22 nvarchar,
    LTCHART_TOLABEL_23 nvarchar,
    LTCHART_TOLABEL_3 nvarchar,
    LTCHART_TOLABEL_41 nvarchar,
    LTCHART_TOLABEL_41_1 nvarchar,
    LTCHART_TOLABEL_42 nvarchar,
    LTCHART_TOLABEL_43 nvarchar,
    LTCHART_TOLABEL_51 nvarchar,
    LTCHART_TOLABEL_52 nvarchar,
    LTCHART_TOLABEL_52_1 nvarchar,
    LTCHART_TOLABEL_61 nvarchar,
    LTCHART_TOLABEL_62 nvarchar,
    LTCHART_TOLABEL_7 nvarchar,
    LTCHART_TOLABEL_8 nvarchar,
    LTCHART_TOLABEL_9 nvarchar
);
INSERT INTO OBDALIO_REG_ADR_LTCHART VALUES
  ('1', 'ok', 'ok', 'ok', 'ok', 'x', 'x', 'x', 'x', 'x', 'x', 'x', 'x', 'd', 'x', 'x', 'x', 'x', 'x', 'x', 'b'),
  ('1.4', 'ok', 'ok', 'ok', 'ok', 'a', 'a', 'a', 'a', 'a', 'x', 'a', 'a', 'a', 'a', 'x', 'a', 'a', 'a', 'a', 'a;b;c'),
  ('1.5', 'ok', 'ok', 'ok', 'ok', 'x', 'x', 'x', 'x', 'x', 'x', 'x', 'x', 'd', 'x', 'x', 'x', 'x', 'x', 'x', 'b'),
  ('1.6', 'ok', 'ok', 'ok', 'ok', 'x', 'x', 'x', 'x', 'x', 'x', 'x', 'x', 'x', 'x', 'x', 'x', 'x', 'x', 'x', 'b'),
  ('2.1', 'x', 'a', 'x', 'x', 'ok', 'ok', 'ok', 'ok', 'ok', 'x', 'ok', 'ok', 'ok', 'ok', 'x', 'ok', 'ok', 'ok', 'ok', 'ok'),
  ('2.2', 'x', 'a', 'x', 'x', 'ok', 'ok', 'ok', 'ok', 'ok', 'x', 'ok', 'ok', 'ok', 'ok', 'x', 'ok', 'ok', 'ok', 'ok', 'ok'),
  ('2.3', 'x', 'a', 'x', 'x', 'ok', 'ok', 'ok', 'ok', 'ok', 'x', 'ok', 'ok', 'ok', 'ok', 'x', 'ok', 'ok', 'ok', 'ok', 'ok'),
  ('3', 'x', 'a', 'x', 'x', 'ok', 'ok', 'ok', 'ok', 'ok', 'x', 'ok', 'ok', 'ok', 'ok', 'x', 'ok', 'ok', 'ok', 'ok', 'ok'),
  ('4.1', 'x', 'a', 'x', 'x', 'ok', 'ok', 'ok', 'ok', 'ok', 'x', 'ok', 'ok', 'ok', 'ok', 'x', 'ok', 'ok', 'ok', 'ok', 'ok'),
  ('4.1; 1', 'x', 'x', 'x', 'x', 'x', 'x', 'x', 'x', 'x', 'ok', 'x', 'x', 'x', 'x', 'ok', 'x', 'x', 'x', 'x', 'ok'),
  ('4.2', 'x', 'a', 'x', 'x', 'ok', 'ok', 'ok', 'ok', 'ok', 'x', 'ok', 'ok', 'ok', 'ok', 'x', 'ok', 'ok', 'ok', 'ok', 'ok'),
  ('4.3', 'x', 'a', 'x', 'x', 'ok', 'ok', 'ok', 'ok', 'ok', 'x', 'ok', 'ok', 'ok', 'ok', 'x', 'ok', 'ok', 'ok', 'ok', 'ok'),
  ('5.1', 'd', 'a', 'd', 'x', 'ok', 'ok', 'ok', 'ok', 'ok', 'x', 'ok', 'ok', 'ok', 'ok', 'x', 'ok', 'ok', 'ok', 'ok', 'ok'),
  ('5.2', 'x', 'a', 'x', 'x', 'ok', 'ok', 'ok', 'ok', 'ok', 'x', 'ok', 'ok', 'ok', 'ok', 'x', 'ok', 'ok', 'ok', 'ok', 'ok'),
  ('5.2; 1', 'x', 'x', 'x', 'x', 'x', 'x', 'x', 'x', 'x', 'ok', 'x', 'x', 'x', 'x', 'ok', 'x', 'x', 'x', 'x', 'ok'),
  ('6.1', 'x', 'a', 'x', 'x', 'ok', 'ok', 'ok', 'ok', 'ok', 'x', 'ok', 'ok', 'ok', 'ok', 'x', 'ok', 'ok', 'ok', 'ok', 'ok'),
  ('6.2', 'x', 'a', 'x', 'x', 'ok', 'ok', 'ok', 'ok', 'ok', 'x', 'ok', 'ok', 'ok', 'ok', 'x', 'ok', 'ok', 'ok', 'ok', 'ok'),
  ('7', 'x', 'a', 'x', 'x', 'ok', 'ok', 'ok', 'ok', 'ok', 'x', 'ok', 'ok', 'ok', 'ok', 'x', 'ok', 'ok', 'ok', 'ok', 'ok'),
  ('8', 'x', 'a', 'x', 'x', 'ok', 'ok', 'ok', 'ok', 'ok', 'x', 'ok', 'ok', 'ok', 'ok', 'x', 'ok', 'ok', 'ok', 'ok', 'ok'),
  ('9', 'b', 'a;b;c', 'b', 'b', 'ok', 'ok', 'ok', 'ok', 'ok', 'ok', 'ok', 'ok', 'ok', 'ok', 'ok', 'ok', 'ok', 'ok', 'ok', 'ok');
CREATE TABLE OBDALIO_REG_ADR_LTCHARTCLASS1 (
    LTCHARTCLASS1_GROUP nvarchar PRIMARY KEY,
    LTCHARTCLASS1_TOGROUP_A nvarchar,
    LTCHARTCLASS1_TOGROUP_B nvarchar,
    LTCHARTCLASS1_TOGROUP_C nvarchar,
    LTCHARTCLASS1_TOGROUP_D nvarchar,
    LTCHARTCLASS1_TOGROUP_E nvarchar,
    LTCHARTCLASS1_TOGROUP_F nvarchar,
    LTCHARTCLASS1_TOGROUP_G nvarchar,
    LTCHARTCLASS1_TOGROUP_H nvarchar,
    LTCHARTCLASS1_TOGROUP_J nvarchar,
    LTCHARTCLASS1_TOGROUP_L nvarchar,
    LTCHARTCLASS1_TOGROUP_N nvarchar,
    LTCHARTCLASS1_TOGROUP_S nvarchar
);
INSERT INTO OBDALIO_REG_ADR_LTCHARTCLASS1 VALUES
  ('A', 'ok', 'x', 'x', 'x', 'x', 'x', 'x', 'x', 'x', 'x', 'x', 'x'),
  ('B', 'x', 'ok', 'x', 'a', 'x', 'x', 'x', 'x', 'x', 'x', 'x', 'ok'),
  ('C', 'x', 'x', 'ok', 'ok', 'ok', 'x', 'ok', 'x', 'x', 'x', 'b', 'ok'),
  ('D', 'x', 'a', 'ok', 'ok', 'ok', 'x', 'ok', 'x', 'x', 'x', 'b', 'ok'),
  ('E', 'x', 'x', 'ok', 'ok', 'ok', 'x', 'ok', 'x', 'x', 'x', 'b', 'ok'),
  ('F', 'x', 'x', 'x', 'x', 'x', 'ok', 'x', 'x', 'x', 'x', 'x', 'ok'),
  ('G', 'x', 'x', 'ok', 'ok', 'ok', 'x', 'ok', 'x', 'x', 'x', 'x', 'ok'),
  ('H', 'x', 'x', 'x', 'x', 'x', 'x', 'x', 'ok', 'x', 'x', 'x', 'ok'),
  ('J', 'x', 'x', 'x', 'x', 'x', 'x', 'x', 'x', 'ok', 'x', 'x', 'ok'),
  ('L', 'x', 'x', 'x', 'x', 'x', 'x', 'x', 'x', 'x', 'd', 'x', 'x'),
  ('N', 'x', 'x', 'b', 'b', 'b', 'x', 'x', 'x', 'x', 'x', 'b', 'ok'),
  ('S', 'x', 'ok', 'ok', 'ok', 'ok', 'ok', 'ok', 'ok', 'ok', 'x', 'ok', 'ok');
CREATE TABLE OBDALIO_REG_ADR_LTMESSAGE (
    LTMESSAGE_REFERENCE nvarchar PRIMARY KEY,
    LTMESSAGE_TEXT_DE nvarchar
);
INSERT INTO OBDALIO_REG_ADR_LTMESSAGE VALUES
  ('a', 'Zusammenladeverbot: {0} darf mit {1} (Gefahrzettel {2}) nur zusammen geladen werden, wenn es sich um Stoffe oder Gegenstände der Unterklasse 1.4, Verträglichkeitsgruppe S handelt (ADR 7.5.2.1, Fussnote a).'),
  ('b', 'Zusammenladeverbot: {1} darf mit {0} nur zusammen geladen werden, wenn es sich um Rettungsmittel der Klasse 9 (UN 2990, UN 3072, UN 3268) handelt (ADR 7.5.2.1, Fussnote b).'),
  ('c', 'Zusammenladeverbot: {0}. Zulässig ist nur die Zusammenladung von Sicherheitseinrichtungen der Unterklasse 1.4, Verträglichkeitsgruppe G (UN 0503) mit elektrisch ausgelösten Sicherheitseinrichtungen der Klasse 9 (UN 3268) (ADR 7.5.2.1, Fussnote c).'),
  ('d', 'Zusammenladeverbot: {0}. Zulässig ist nur die Zusammenladung von Sprengstoffen (ausser UN 0083) mit Ammoniumnitrat, Alkali- oder Erdalkalinitraten, wenn die Gesamtheit als Sprengstoff der Klasse 1 behandelt wird (ADR 7.5.2.1, Fussnote d).'),
  ('x', 'Zusammenladeverbot: {0} darf nicht mit {1} in einem Fahrzeug oder Container zusammen geladen werden (ADR 7.5.2.1).');
CREATE TABLE OBDALIO_REG_ADR_LTMESSAGECLASS1 (
    LTMESSAGECLASS1_REFERENCE nvarchar PRIMARY KEY,
    LTMESSAGECLASS1_TEXT_DE nvarchar
);
INSERT INTO OBDALIO_REG_ADR_LTMESSAGECLASS1 VALUES
  ('a', 'Verträglichkeitsgruppe {0} ({1}) und Verträglichkeitsgruppe {2} ({3}) dürfen nur in getrennten Containern oder mit wirksamer Trennung zusammen geladen werden (ADR 7.5.2.2, Fussnote a).'),
  ('b', 'Gegenstände mit Gefahrzettel {0} ({1}) der Verträglichkeitsgruppe N dürfen nur zusammen geladen werden, wenn nachgewiesen ist, dass keine zusätzliche Gefahr der sympathetischen Detonation besteht (ADR 7.5.2.2, Fussnote b).'),
  ('d', 'Stoffe und Gegenstände der Verträglichkeitsgruppe {0} dürfen nur mit Stoffen und Gegenständen derselben Art der Verträglichkeitsgruppe {1} zusammen geladen werden (ADR 7.5.2.2, Fussnote d).'),
  ('x', 'Zusammenladeverbot: Verträglichkeitsgruppe {0} ({1}) darf nicht mit Verträglichkeitsgruppe {2} ({3}) zusammen geladen werden (ADR 7.5.2.2).');
CREATE TABLE OBDALIO_REG_RID_LTCHART (
    LTCHART_LABEL nvarchar PRIMARY KEY,
    LTCHART_TOLABEL_1 nvarchar,
    LTCHART_TOLABEL_14 nvarchar,
    LTCHART_TOLABEL_15 nvarchar,
    LTCHART_TOLABEL_16 nvarchar,
    LTCHART_TOLABEL_21 nvarchar,
    LTCHART_TOLABEL_22 nvarchar,
    LTCHART_TOLABEL_23 nvarchar,
    LTCHART_TOLABEL_3 nvarchar,
    LTCHART_TOLABEL_41 nvarchar,
    LTCHART_TOLABEL_41_1 nvarchar,
    LTCHART_TOLABEL_42 nvarchar,
    LTCHART_TOLABEL_43 nvarchar,
    LTCHART_TOLABEL_51 nvarchar,
    LTCHART_TOLABEL_52 nvarchar,
    LTCHART_TOLABEL_52_1 nvarchar,
    LTCHART_TOLABEL_61 nvarchar,
    LTCHART_TOLABEL_62 nvarchar,
    LTCHART_TOLABEL_7 nvarchar,
    LTCHART_TOLABEL_8 nvarchar,
    LTCHART_TOLABEL_9 nvarchar
);
INSERT INTO OBDALIO_REG_RID_LTCHART VALUES
  ('1', 'ok', 'ok', 'ok', 'ok', 'x', 'x', 'x', 'x', 'x', 'x', 'x', 'x', 'd', 'x', 'x', 'x', 'x', 'x', 'x', 'b'),
  ('1.4', 'ok', 'ok', 'ok', 'ok', 'a', 'a', 'a', 'a', 'a', 'x', 'a', 'a', 'a', 'a', 'x', 'a', 'a', 'a', 'a', 'a;b;c'),
  ('1.5', 'ok', 'ok', 'ok', 'ok', 'x', 'x', 'x', 'x', 'x', 'x', 'x', 'x', 'd', 'x', 'x', 'x', 'x', 'x', 'x', 'b'),
  ('1.6', 'ok', 'ok', 'ok', 'ok', 'x', 'x', 'x', 'x', 'x', 'x', 'x', 'x', 'x', 'x', 'x', 'x', 'x', 'x', 'x', 'b'),
  ('2.1', 'x', 'a', 'x', 'x', 'ok', 'ok', 'ok', 'ok', 'ok', 'x', 'ok', 'ok', 'ok', 'ok', 'x', 'ok', 'ok', 'ok', 'ok', 'ok'),
  ('2.2', 'x', 'a', 'x', 'x', 'ok', 'ok', 'ok', 'ok', 'ok', 'x', 'ok', 'ok', 'ok', 'ok', 'x', 'ok', 'ok', 'ok', 'ok', 'ok'),
  ('2.3', 'x', 'a', 'x', 'x', 'ok', 'ok', 'ok', 'ok', 'ok', 'x', 'ok', 'ok', 'ok', 'ok', 'x', 'ok', 'ok', 'ok', 'ok', 'ok'),
  ('3', 'x', 'a', 'x', 'x', 'ok', 'ok', 'ok', 'ok', 'ok', 'x', 'ok', 'ok', 'ok', 'ok', 'x', 'ok', 'ok', 'ok', 'ok', 'ok'),
  ('4.1', 'x', 'a', 'x', 'x', 'ok', 'ok', 'ok', 'ok', 'ok', 'x', 'ok', 'ok', 'ok', 'ok', 'x', 'ok', 'ok', 'ok', 'ok', 'ok'),
  ('4.1; 1', 'x', 'x', 'x', 'x', 'x', 'x', 'x', 'x', 'x', 'ok', 'x', 'x', 'x', 'x', 'ok', 'x', 'x', 'x', 'x', 'ok'),
  ('4.2', 'x', 'a', 'x', 'x', 'ok', 'ok', 'ok', 'ok', 'ok', 'x', 'ok', 'ok', 'ok', 'ok', 'x', 'ok', 'ok', 'ok', 'ok', 'ok'),
  ('4.3', 'x', 'a', 'x', 'x', 'ok', 'ok', 'ok', 'ok', 'ok', 'x', 'ok', 'ok', 'ok', 'ok', 'x', 'ok', 'ok', 'ok', 'ok', 'ok'),
  ('5.1', 'd', 'a', 'd', 'x', 'ok', 'ok', 'ok', 'ok', 'ok', 'x', 'ok', 'ok', 'ok', 'ok', 'x', 'ok', 'ok', 'ok', 'ok', 'ok'),
  ('5.2', 'x', 'a', 'x', 'x', 'ok', 'ok', 'ok', 'ok', 'ok', 'x', 'ok', 'ok', 'ok', 'ok', 'x', 'ok', 'ok', 'ok', 'ok', 'ok'),
  ('5.2; 1', 'x', 'x', 'x', 'x', 'x', 'x', 'x', 'x', 'x', 'ok', 'x', 'x', 'x', 'x', 'ok', 'x', 'x', 'x', 'x', 'ok'),
  ('6.1', 'x', 'a', 'x', 'x', 'ok', 'ok', 'ok', 'ok', 'ok', 'x', 'ok', 'ok', 'ok', 'ok', 'x', 'ok', 'ok', 'ok', 'ok', 'ok'),
  ('6.2', 'x', 'a', 'x', 'x', 'ok', 'ok', 'ok', 'ok', 'ok', 'x', 'ok', 'ok', 'ok', 'ok', 'x', 'ok', 'ok', 'ok', 'ok', 'ok'),
  ('7', 'x', 'a', 'x', 'x', 'ok', 'ok', 'ok', 'ok', 'ok', 'x', 'ok', 'ok', 'ok', 'ok', 'x', 'ok', 'ok', 'ok', 'ok', 'ok'),
  ('8', 'x', 'a', 'x', 'x', 'ok', 'ok', 'ok', 'ok', 'ok', 'x', 'ok', 'ok', 'ok', 'ok', 'x', 'ok', 'ok', 'ok', 'ok', 'ok'),
  ('9', 'b', 'a;b;c', 'b', 'b', 'ok', 'ok', 'ok', 'ok', 'ok', 'ok', 'ok', 'ok', 'ok', 'ok', 'ok', 'ok', 'ok', 'ok', 'ok', 'ok');
CREATE TABLE OBDALIO_REG_RID_LTCHARTCLASS1 (
    LTCHARTCLASS1_GROUP nvarchar PRIMARY KEY,
    LTCHARTCLASS1_TOGROUP_A nvarchar,
    LTCHARTCLASS1_TOGROUP_B nvarchar,
    LTCHARTCLASS1_TOGROUP_C nvarchar,
    LTCHARTCLASS1_TOGROUP_D nvarchar,
    LTCHARTCLASS1_TOGROUP_E nvarchar,
    LTCHARTCLASS1_TOGROUP_F nvarchar,
    LTCHARTCLASS1_TOGROUP_G nvarchar,
    LTCHARTCLASS1_TOGROUP_H nvarchar,
    LTCHARTCLASS1_TOGROUP_J nvarchar,
    LTCHARTCLASS1_TOGROUP_L nvarchar,
    LTCHARTCLASS1_TOGROUP_N nvarchar,
    LTCHARTCLASS1_TOGROUP_S nvarchar
);
INSERT INTO OBDALIO_REG_RID_LTCHARTCLASS1 VALUES
  ('A', 'ok', 'x', 'x', 'x', 'x', 'x', 'x', 'x', 'x', 'x', 'x', 'x'),
  ('B', 'x', 'ok', 'x', 'a', 'x', 'x', 'x', 'x', 'x', 'x', 'x', 'ok'),
  ('C', 'x', 'x', 'ok', 'ok', 'ok', 'x', 'ok', 'x', 'x', 'x', 'b', 'ok'),
  ('D', 'x', 'a', 'ok', 'ok', 'ok', 'x', 'ok', 'x', 'x', 'x', 'b', 'ok'),
  ('E', 'x', 'x', 'ok', 'ok', 'ok', 'x', 'ok', 'x', 'x', 'x', 'b', 'ok'),
  ('F', 'x', 'x', 'x', 'x', 'x', 'ok', 'x', 'x', 'x', 'x', 'x', 'ok'),
  ('G', 'x', 'x', 'ok', 'ok', 'ok', 'x', 'ok', 'x', 'x', 'x', 'x', 'ok'),
  ('H', 'x', 'x', 'x', 'x', 'x', 'x', 'x', 'ok', 'x', 'x', 'x', 'ok'),
  ('J', 'x', 'x', 'x', 'x', 'x', 'x', 'x', 'x', 'ok', 'x', 'x', 'ok'),
  ('L', 'x', 'x', 'x', 'x', 'x', 'x', 'x', 'x', 'x', 'd', 'x', 'x'),
  ('N', 'x', 'x', 'b', 'b', 'b', 'x', 'x', 'x', 'x', 'x', 'b', 'ok'),
  ('S', 'x', 'ok', 'ok', 'ok', 'ok', 'ok', 'ok', 'ok', 'ok', 'x', 'ok', 'ok');
CREATE TABLE OBDALIO_REG_RID_LTMESSAGE (
    LTMESSAGE_REFERENCE nvarchar PRIMARY KEY,
    LTMESSAGE_TEXT_DE nvarchar
);
INSERT INTO OBDALIO_REG_RID_LTMESSAGE VALUES
  ('a', 'Zusammenladeverbot: {0} darf mit {1} (Gefahrzettel {2}) nur zusammen geladen werden, wenn es sich um Stoffe oder Gegenstände der Unterklasse 1.4, Verträglichkeitsgruppe S handelt (RID 7.5.2.1, Fussnote a).'),
  ('b', 'Zusammenladeverbot: {1} darf mit {0} nur zusammen geladen werden, wenn es sich um Rettungsmittel der Klasse 9 (UN 2990, UN 3072, UN 3268) handelt (RID 7.5.2.1, Fussnote b).'),
  ('c', 'Zusammenladeverbot: {0}. Zulässig ist nur die Zusammenladung von Sicherheitseinrichtungen der Unterklasse 1.4, Verträglichkeitsgruppe G (UN 0503) mit elektrisch ausgelösten Sicherheitseinrichtungen der Klasse 9 (UN 3268) (RID 7.5.2.1, Fussnote c).'),
  ('d', 'Zusammenladeverbot: {0}. Zulässig ist nur die Zusammenladung von Sprengstoffen (ausser UN 0083) mit Ammoniumnitrat, Alkali- oder Erdalkalinitraten, wenn die Gesamtheit als Sprengstoff der Klasse 1 behandelt wird (RID 7.5.2.1, Fussnote d).'),
  ('x', 'Zusammenladeverbot: {0} darf nicht mit {1} in einem Fahrzeug oder Container zusammen geladen werden (RID 7.5.2.1).');
CREATE TABLE OBDALIO_REG_RID_LTMESSAGECLASS1 (
    LTMESSAGECLASS1_REFERENCE nvarchar PRIMARY KEY,
    LTMESSAGECLASS1_TEXT_DE nvarchar
);
INSERT INTO OBDALIO_REG_RID_LTMESSAGECLASS1 VALUES
  ('a', 'Verträglichkeitsgruppe {0} ({1}) und Verträglichkeitsgruppe {2} ({3}) dürfen nur in getrennten Containern oder mit wirksamer Trennung zusammen geladen werden (RID 7.5.2.2, Fussnote a).'),
  ('b', 'Gegenstände mit Gefahrzettel {0} ({1}) der Verträglichkeitsgruppe N dürfen nur zusammen geladen werden, wenn nachgewiesen ist, dass keine zusätzliche Gefahr der sympathetischen Detonation besteht (RID 7.5.2.2, Fussnote b).'),
  ('d', 'Stoffe und Gegenstände der Verträglichkeitsgruppe {0} dürfen nur mit Stoffen und Gegenständen derselben Art der Verträglichkeitsgruppe {1} zusammen geladen werden (RID 7.5.2.2, Fussnote d).'),
  ('x', 'Zusammenladeverbot: Verträglichkeitsgruppe {0} ({1}) darf nicht mit Verträglichkeitsgruppe {2} ({3}) zusammen geladen werden (RID 7.5.2.2).');

INSERT INTO OBDALIO_DISTRIBUTOR (DISTRIBUTOR_ID, DISTRIBUTOR_SHORTCUT, DISTRIBUTOR_FULLNAME, DISTRIBUTOR_HOMEPAGE, DISTRIBUTOR_EMAIL, DISTRIBUTOR_CULTURE) VALUES
  (1, 'PELSALIA-CH', 'PELSALIA', 'www.example.com', 'support@example.com', 'de-CH');
INSERT INTO OBDALIO_SOFTWAREPRODUCT (SOFTWAREPRODUCT_ID, SOFTWAREPRODUCT_NAME, SOFTWAREPRODUCT_SHORTCUT) VALUES
  (1, 'SimplyShipping', 'SSH');
INSERT INTO OBDALIO_LICENSETYPE (LICENSETYPE_ID, LICENSETYPE_NAME) VALUES
  (1, 'DEMO'),
  (2, 'TRIAL'),
  (3, 'LIGHT'),
  (4, 'PREMIUM'),
  (5, 'ULTIMATE');
INSERT INTO OBDALIO_INSTALLATIONTYPE (INSTALLATIONTYPE_ID, INSTALLATIONTYPE_NAME) VALUES
  (2, 'WorkstationEdition'),
  (3, 'ServerEdition');
INSERT INTO OBDALIO_LICENSEPRODUCT (LICENSEPRODUCT_ID, LICENSEPRODUCT_SOFTWAREPRODUCT_ID, LICENSEPRODUCT_LICENSETYPE_ID, LICENSEPRODUCT_INSTALLATIONTYPE_ID, LICENSEPRODUCT_IS_USER_LICENSE, LICENSEPRODUCT_PERIOD_TIME_IN_MONTHS, LICENSEPRODUCT_PRICE_PER_PERIOD_CHF, LICENSEPRODUCT_PRICE_PER_PERIOD_EUR) VALUES
  (1, 1, 1, 2, 0, 12, 0.0, 0.0),
  (2, 1, 2, 2, 0, 1, 0.0, 0.0),
  (3, 1, 3, 2, 0, 12, 290.0, 270.0),
  (4, 1, 4, 2, 0, 12, 490.0, 450.0),
  (5, 1, 5, 2, 0, 12, 790.0, 730.0),
  (6, 1, 3, 3, 0, 12, 990.0, 910.0),
  (7, 1, 4, 3, 0, 12, 1490.0, 1370.0),
  (8, 1, 5, 3, 0, 12, 1990.0, 1830.0),
  (9, 1, 3, 3, 1, 12, 90.0, 85.0),
  (10, 1, 4, 3, 1, 12, 150.0, 140.0),
  (11, 1, 5, 3, 1, 12, 190.0, 175.0);
INSERT INTO OBDALIO_MESSAGE_STRING (STRING_ID, STRING_EN, STRING_FR, STRING_DE) VALUES
  (1, '{0}', '{0}', '{0}'),
  (2, 'Error', 'Erreur', 'Fehler'),
  (3, 'Please fill in all mandatory fields.', 'Veuillez remplir tous les champs obligatoires.', 'Bitte füllen Sie alle Pflichtfelder aus.'),
  (4, 'Missing input', 'Saisie manquante', 'Fehlende Eingabe'),
  (5, 'Please select an entry first.', 'Veuillez d''abord sélectionner une entrée.', 'Bitte wählen Sie zuerst einen Eintrag aus.'),
  (6, 'No selection', 'Aucune sélection', 'Keine Auswahl'),
  (7, 'The data import was canceled.', 'L''importation des données a été annulée.', 'Der Datenimport wurde abgebrochen.'),
  (8, 'Data import', 'Importation des données', 'Datenimport'),
  (9, 'Loading these dangerous goods together is restricted or forbidden:', 'Le chargement en commun de ces marchandises dangereuses est restreint ou interdit :', 'Die Zusammenladung dieser Gefahrgüter ist eingeschränkt oder verboten:'),
  (10, 'Mixed loading', 'Chargement en commun', 'Zusammenladung'),
  (11, 'The database could not be created.', 'La base de données n''a pas pu être créée.', 'Die Datenbank konnte nicht erstellt werden.'),
  (12, 'Database', 'Base de données', 'Datenbank'),
  (13, 'The SQL server could not be reached.', 'Le serveur SQL n''est pas accessible.', 'Der SQL-Server ist nicht erreichbar.'),
  (14, 'Database', 'Base de données', 'Datenbank');
INSERT INTO OBDALIO_MESSAGE (MESSAGE_ID, MESSAGE_REFERENCE, MESSAGE_ICON, MESSAGE_TEXT_STRING_ID, MESSAGE_CAPTION_STRING_ID) VALUES
  (1, 'CustomError', 16, 1, 2),
  (2, 'MissingMandatoryInput', 48, 3, 4),
  (3, 'NoObjectSelected', 64, 5, 6),
  (4, 'DataImportCanceled', 64, 7, 8),
  (5, 'LoadTogetherIsRestrictedOrForbidden', 48, 9, 10),
  (6, 'CouldNotCreateDatabase', 16, 11, 12),
  (7, 'CouldNotAccessSqlServer', 16, 13, 14);
INSERT INTO OBDALIO_CLT_COUNTRY (COUNTRY_ID, COUNTRY_TWOLETTERCODE, COUNTRY_ENGLISHNAME, COUNTRY_DISTRIBUTOR_ID) VALUES
  (1, 'AT', 'Austria', 1),
  (2, 'BE', 'Belgium', NULL),
  (3, 'BG', 'Bulgaria', NULL),
  (4, 'CA', 'Canada', NULL),
  (5, 'CN', 'China', NULL),
  (6, 'HR', 'Croatia', NULL),
  (7, 'CY', 'Cyprus', NULL),
  (8, 'CZ', 'Czech Republic', NULL),
  (9, 'DK', 'Denmark', NULL),
  (10, 'EE', 'Estonia', NULL),
  (11, 'FI', 'Finland', NULL),
  (12, 'FR', 'France', NULL),
  (13, 'DE', 'Germany', 1),
  (14, 'GR', 'Greece', NULL),
  (15, 'HU', 'Hungary', NULL),
  (16, 'IS', 'Iceland', NULL),
  (17, 'IE', 'Ireland', NULL),
  (18, 'IT', 'Italy', NULL),
  (19, 'JP', 'Japan', NULL),
  (20, 'LV', 'Latvia', NULL),
  (21, 'LI', 'Liechtenstein', 1),
  (22, 'LT', 'Lithuania', NULL),
  (23, 'LU', 'Luxembourg', NULL),
  (24, 'MT', 'Malta', NULL),
  (25, 'NL', 'Netherlands', NULL),
  (26, 'NO', 'Norway', NULL),
  (27, 'PL', 'Poland', NULL),
  (28, 'PT', 'Portugal', NULL),
  (29, 'RO', 'Romania', NULL),
  (30, 'SK', 'Slovakia', NULL),
  (31, 'SI', 'Slovenia', NULL),
  (32, 'ES', 'Spain', NULL),
  (33, 'SE', 'Sweden', NULL),
  (34, 'CH', 'Switzerland', 1),
  (35, 'TR', 'Turkey', NULL),
  (36, 'GB', 'United Kingdom', NULL),
  (37, 'US', 'United States', NULL);
INSERT INTO OBDALIO_CLT_TITLE_STRING (STRING_ID, STRING_EN, STRING_FR, STRING_DE) VALUES
  (1, 'Company', 'Entreprise', 'Firma'),
  (2, 'Ms', 'Madame', 'Frau'),
  (3, 'Mr', 'Monsieur', 'Herr'),
  (4, 'Mr', 'Monsieur', 'Herrn');
INSERT INTO OBDALIO_CLT_TITLE (TITLE_ID, TITLE_NAME_STRING_ID, TITLE_LETTER_STRING_ID, TITLE_IS_PERSON_TITLE) VALUES
  (1, 1, 1, 0),
  (2, 2, 2, 1),
  (3, 3, 4, 1);
INSERT INTO OBDALIO_CLT_PERSONTYPE_STRING (STRING_ID, STRING_EN, STRING_FR, STRING_DE) VALUES
  (1, 'Contact person', 'Personne de contact', 'Kontaktperson'),
  (2, 'Signatory', 'Signataire', 'Unterzeichner'),
  (3, 'Emergency contact', 'Contact d''urgence', 'Notfallkontakt');
INSERT INTO OBDALIO_CLT_PERSONTYPE (PERSONTYPE_ID, PERSONTYPE_NAME_STRING_ID) VALUES
  (1, 1),
  (2, 2),
  (3, 3);
INSERT INTO OBDALIO_CLT_PERSONFUNCTION_STRING (STRING_ID, STRING_EN, STRING_FR, STRING_DE) VALUES
  (1, 'Dangerous goods safety adviser', 'Conseiller à la sécurité', 'Gefahrgutbeauftragter'),
  (2, 'Shipping manager', 'Responsable de l''expédition', 'Versandleiter'),
  (3, 'Managing director', 'Directeur général', 'Geschäftsführer'),
  (4, 'Clerk', 'Collaborateur', 'Sachbearbeiter');
INSERT INTO OBDALIO_CLT_PERSONFUNCTION (PERSONFUNCTION_ID, PERSONFUNCTION_NAME_STRING_ID) VALUES
  (1, 1),
  (2, 2),
  (3, 3),
  (4, 4);
INSERT INTO OBDALIO_LANGUAGE (LANGUAGE_ID, LANGUAGE_CODE_ISO_639, LANGUAGE_NAME) VALUES
  (1, 'en', 'English'),
  (2, 'de', 'German'),
  (3, 'fr', 'French'),
  (4, 'it', 'Italian'),
  (5, 'bg', 'Bulgarian'),
  (6, 'hr', 'Croatian'),
  (7, 'cs', 'Czech'),
  (8, 'da', 'Danish'),
  (9, 'fi', 'Finnish'),
  (10, 'nl', 'Dutch'),
  (11, 'pl', 'Polish');
INSERT INTO OBDALIO_UNIT_STRING (STRING_ID, STRING_EN, STRING_FR, STRING_DE) VALUES
  (1, 'milligram', 'milligramme', 'Milligramm'),
  (2, 'gram', 'gramme', 'Gramm'),
  (3, 'kilogram', 'kilogramme', 'Kilogramm'),
  (4, 'tonne', 'tonne', 'Tonne'),
  (5, 'millilitre', 'millilitre', 'Milliliter'),
  (6, 'litre', 'litre', 'Liter'),
  (7, 'millimetre', 'millimètre', 'Millimeter'),
  (8, 'centimetre', 'centimètre', 'Zentimeter'),
  (9, 'metre', 'mètre', 'Meter');
INSERT INTO OBDALIO_UNIT (UNIT_ID, UNIT_TYPE, UNIT_FULLNAME_STRING_ID, UNIT_SYMBOL, UNIT_DECADE) VALUES
  (1, 'mass', 1, 'mg', -6),
  (2, 'mass', 2, 'g', -3),
  (3, 'mass', 3, 'kg', 0),
  (4, 'mass', 4, 't', 3),
  (5, 'volume', 5, 'ml', -3),
  (6, 'volume', 6, 'L', 0),
  (7, 'length', 7, 'mm', -3),
  (8, 'length', 8, 'cm', -2),
  (9, 'length', 9, 'm', 0);
INSERT INTO OBDALIO_TIMEPERIOD_STRING (STRING_ID, STRING_EN, STRING_FR, STRING_DE) VALUES
  (1, 'day', 'jour', 'Tag'),
  (2, 'month', 'mois', 'Monat'),
  (3, 'year', 'an', 'Jahr');
INSERT INTO OBDALIO_CLT_SHIPPINGPAPERLAYOUT_STRING (STRING_ID, STRING_EN, STRING_FR, STRING_DE, STRING_IT) VALUES
  (1, 'Transport document ADR', 'Document de transport ADR', 'Beförderungspapier ADR', 'Documento di trasporto ADR'),
  (2, 'Transport document for road transport (ADR 5.4.1)', 'Document de transport pour le transport routier (ADR 5.4.1)', 'Beförderungspapier für den Strassentransport (ADR 5.4.1)', 'Documento di trasporto per il trasporto stradale (ADR 5.4.1)'),
  (3, 'Transport document', 'Document de transport', 'Beförderungspapier', 'Documento di trasporto'),
  (4, 'Transport document RID', 'Document de transport RID', 'Beförderungspapier RID', 'Documento di trasporto RID'),
  (5, 'Transport document for rail transport (RID 5.4.1)', 'Document de transport pour le transport ferroviaire (RID 5.4.1)', 'Beförderungspapier für den Bahntransport (RID 5.4.1)', 'Documento di trasporto per il trasporto ferroviario (RID 5.4.1)'),
  (6, 'Transport document', 'Document de transport', 'Beförderungspapier', 'Documento di trasporto'),
  (7, 'Dangerous goods declaration IMDG', 'Déclaration de marchandises dangereuses IMDG', 'Gefahrgutdeklaration IMDG', 'Dichiarazione di merci pericolose IMDG'),
  (8, 'Multimodal dangerous goods form (IMDG Code 5.4)', 'Formulaire multimodal pour marchandises dangereuses (Code IMDG 5.4)', 'Multimodales Gefahrgutformular (IMDG-Code 5.4)', 'Modulo multimodale per merci pericolose (Codice IMDG 5.4)'),
  (9, 'Multimodal Dangerous Goods Form', 'Multimodal Dangerous Goods Form', 'Multimodal Dangerous Goods Form', 'Multimodal Dangerous Goods Form'),
  (10, 'Shipper''s declaration IATA', 'Déclaration de l''expéditeur IATA', 'Shipper''s Declaration IATA', 'Dichiarazione dello speditore IATA'),
  (11, 'Shipper''s declaration for dangerous goods (IATA DGR 8.1)', 'Déclaration de l''expéditeur pour marchandises dangereuses (IATA DGR 8.1)', 'Gefahrguterklärung des Versenders (IATA DGR 8.1)', 'Dichiarazione dello speditore per merci pericolose (IATA DGR 8.1)'),
  (12, 'Shipper''s Declaration for Dangerous Goods', 'Shipper''s Declaration for Dangerous Goods', 'Shipper''s Declaration for Dangerous Goods', 'Shipper''s Declaration for Dangerous Goods');
INSERT INTO OBDALIO_CLT_SHIPPINGPAPERLAYOUT (SHIPPINGPAPERLAYOUT_ID, SHIPPINGPAPERLAYOUT_TRANSPORT_MODE, SHIPPINGPAPERLAYOUT_NAME_STRING_ID, SHIPPINGPAPERLAYOUT_DESCRIPTION_STRING_ID, SHIPPINGPAPERLAYOUT_DEFAULT_TITLE_STRING_ID, SHIPPINGPAPERLAYOUT_COUNTRY_FILTER, SHIPPINGPAPERLAYOUT_COMPANY_FILTER, SHIPPINGPAPERLAYOUT_DANGEROUS_GOODS_FILTER, SHIPPINGPAPERLAYOUT_FILENAME, SHIPPINGPAPERLAYOUT_IS_DEFAULT_LAYOUT) VALUES
  (1, 0, 1, 2, 3, 'NONE', 'NONE', '', 'ShippingPaperRoad.xml', 1),
  (2, 1, 4, 5, 6, 'NONE', 'NONE', '', 'ShippingPaperRail.xml', 1),
  (3, 2, 7, 8, 9, 'NONE', 'NONE', '', 'ShippingPaperSea.xml', 1),
  (4, 3, 10, 11, 12, 'NONE', 'NONE', '', 'ShippingPaperAir.xml', 1);
INSERT INTO OBDALIO_CUSTOMFIELD_STRING (STRING_ID, STRING_EN, STRING_FR, STRING_DE) VALUES
  (1, 'Company of the signatory', 'Entreprise du signataire', 'Firma des Unterzeichners'),
  (2, '24-hour emergency number', 'Numéro d''urgence 24 heures', '24-Stunden-Notrufnummer'),
  (3, 'Name of signatory', 'Nom du signataire', 'Name des Unterzeichners'),
  (4, 'Title of signatory', 'Fonction du signataire', 'Funktion des Unterzeichners'),
  (5, 'Place of signature', 'Lieu de signature', 'Ort der Unterzeichnung'),
  (6, 'Air waybill number', 'Numéro de la lettre de transport aérien', 'Luftfrachtbriefnummer');
INSERT INTO OBDALIO_CUSTOMFIELD (CUSTOMFIELD_ID, CUSTOMFIELD_ASSIGNED_TABLE_NAME, CUSTOMFIELD_ASSIGNED_TABLE_ITEM_ID, CUSTOMFIELD_REFERENCE_NAME, CUSTOMFIELD_DATA_TYPE, CUSTOMFIELD_DESCRIPTION_STRING_ID, CUSTOMFIELD_IS_MANDATORY, CUSTOMFIELD_DELETED) VALUES
  (1, 'OBDALIO_CLT_SHIPPINGPAPERLAYOUT', 3, 'SignatoryCompanyName', 'string', 1, 0, 0),
  (2, 'OBDALIO_CLT_SHIPPINGPAPERLAYOUT', 3, 'EmergencyTelephoneNumber', 'string', 2, 0, 0),
  (3, 'OBDALIO_CLT_SHIPPINGPAPERLAYOUT', 3, 'SignatoryName', 'string', 3, 0, 0),
  (4, 'OBDALIO_CLT_SHIPPINGPAPERLAYOUT', 3, 'SignatoryTitle', 'string', 4, 0, 0),
  (5, 'OBDALIO_CLT_SHIPPINGPAPERLAYOUT', 3, 'SignatoryPlace', 'string', 5, 0, 0),
  (6, 'OBDALIO_CLT_SHIPPINGPAPERLAYOUT', 4, 'AirWaybill', 'string', 6, 0, 0),
  (7, 'OBDALIO_CLT_SHIPPINGPAPERLAYOUT', 4, 'EmergencyTelephoneNumber', 'string', 2, 0, 0),
  (8, 'OBDALIO_CLT_SHIPPINGPAPERLAYOUT', 4, 'SignatoryName', 'string', 3, 0, 0);
INSERT INTO OBDALIO_AIRPORTLIST (AIRPORTLIST_ID, AIRPORTLIST_COUNTRY_ID, AIRPORTLIST_NAME_DE, AIRPORTLIST_CITY_DE, AIRPORTLIST_IATA_CODE, AIRPORTLIST_ICAO_CODE) VALUES
  (1, 34, 'Flughafen Zürich', 'Zürich', 'ZRH', 'LSZH'),
  (2, 34, 'Flughafen Genf', 'Genf', 'GVA', 'LSGG'),
  (3, 13, 'Flughafen Frankfurt', 'Frankfurt am Main', 'FRA', 'EDDF'),
  (4, 13, 'Flughafen München', 'München', 'MUC', 'EDDM'),
  (5, 1, 'Flughafen Wien', 'Wien', 'VIE', 'LOWW');
INSERT INTO OBDALIO_SEAPORTLIST (SEAPORTLIST_ID, SEAPORTLIST_NAME_EN, SEAPORTLIST_COUNTRY) VALUES
  (1, 'Antwerp', 'Belgium'),
  (2, 'Basel', 'Switzerland'),
  (3, 'Genoa', 'Italy'),
  (4, 'Hamburg', 'Germany'),
  (5, 'Rotterdam', 'Netherlands');
INSERT INTO OBDALIO_REG_ADR_INSTRUCTIONINWRITING (INSTRUCTIONINWRITING_ID, INSTRUCTIONINWRITING_COUNTRY_ID, INSTRUCTIONINWRITING_LANGUAGE_ID, INSTRUCTIONINWRITING_LAST_MODIFIED_DATE, INSTRUCTIONINWRITING_IS_UNECE_VERSION, INSTRUCTIONINWRITING_PDF_FILENAME) VALUES
  (1, 1, 2, '2023-01-01 00:00:00', 1, 'InstructionInWriting_de.pdf'),
  (2, 2, 3, '2023-01-01 00:00:00', 1, 'InstructionInWriting_fr.pdf'),
  (3, 3, 5, '2023-01-01 00:00:00', 1, 'InstructionInWriting_bg.pdf'),
  (4, 6, 6, '2023-01-01 00:00:00', 1, 'InstructionInWriting_hr.pdf'),
  (5, 8, 7, '2023-01-01 00:00:00', 1, 'InstructionInWriting_cs.pdf'),
  (6, 9, 8, '2023-01-01 00:00:00', 1, 'InstructionInWriting_da.pdf'),
  (7, 11, 9, '2023-01-01 00:00:00', 1, 'InstructionInWriting_fi.pdf'),
  (8, 12, 3, '2023-01-01 00:00:00', 1, 'InstructionInWriting_fr.pdf'),
  (9, 13, 2, '2023-01-01 00:00:00', 1, 'InstructionInWriting_de.pdf'),
  (10, 18, 4, '2023-01-01 00:00:00', 1, 'InstructionInWriting_it.pdf'),
  (11, 25, 10, '2023-01-01 00:00:00', 1, 'InstructionInWriting_nl.pdf'),
  (12, 27, 11, '2023-01-01 00:00:00', 1, 'InstructionInWriting_pl.pdf'),
  (13, 34, 2, '2023-01-01 00:00:00', 1, 'InstructionInWriting_de.pdf'),
  (14, 36, 1, '2023-01-01 00:00:00', 1, 'InstructionInWriting_en.pdf');
INSERT INTO OBDALIO_GLOSSARY (GLOSSARY_ID, GLOSSARY_TERM, GLOSSARY_DEFINITION, GLOSSARY_LANGUAGE_ID) VALUES
  (1, 'Versandstück', 'Das versandfertige Endprodukt des Verpackungsvorgangs, bestehend aus der Verpackung, der Grossverpackung oder dem Grosspackmittel (IBC) und ihrem Inhalt (ADR 1.2.1).', 2),
  (2, 'Innenverpackung', 'Verpackung, für deren Beförderung eine Aussenverpackung erforderlich ist (ADR 1.2.1).', 2),
  (3, 'Aussenverpackung', 'Der äussere Schutz einer Kombinationsverpackung oder einer zusammengesetzten Verpackung einschliesslich der Stoffe mit aufsaugenden Eigenschaften, Polsterstoffe und aller anderen Bestandteile, die erforderlich sind, um Innengefässe oder Innenverpackungen zu umschliessen und zu schützen (ADR 1.2.1).', 2),
  (4, 'Kombinationsverpackung', 'Eine für Beförderungszwecke bestehende Kombination von Verpackungen, bestehend aus einer oder mehreren Innenverpackungen, die nach Unterabschnitt 4.1.1.5 in eine {3} eingesetzt sein müssen (ADR 1.2.1).', 2),
  (5, 'Einzelverpackung', 'Verpackung, die für die Beförderung keine {3} benötigt, z. B. ein Fass oder ein Kanister.', 2),
  (6, 'Umverpackung', 'Eine Umschliessung, die von einem einzigen Absender für die Aufnahme von einem oder mehreren Versandstücken und für die Bildung einer Einheit zur leichteren Handhabung und Verladung während der Beförderung verwendet wird (ADR 1.2.1).', 2),
  (7, 'Package', 'The complete product of the packing operation, consisting of the packaging or large packaging or IBC and its contents prepared for dispatch (ADR 1.2.1).', 1),
  (8, 'Inner packaging', 'A packaging for which an outer packaging is required for carriage (ADR 1.2.1).', 1),
  (9, 'Outer packaging', 'The outer protection of a composite or combination packaging together with any absorbent materials, cushioning and any other components necessary to contain and protect inner receptacles or inner packagings (ADR 1.2.1).', 1),
  (10, 'Combination packaging', 'A combination of packagings for carriage purposes, consisting of one or more inner packagings secured in an {9} in accordance with 4.1.1.5 (ADR 1.2.1).', 1),
  (11, 'Single packaging', 'A packaging that needs no {9} for carriage, e.g. a drum or a jerrican.', 1),
  (12, 'Overpack', 'An enclosure used by a single consignor to contain one or more packages and to form one unit for convenience of handling and stowage during carriage (ADR 1.2.1).', 1),
  (13, 'Benennung', 'Die offizielle Benennung für die Beförderung: der Teil der Eintragung in Kapitel 3.2 Tabelle A Spalte 2, der das Gut am genauesten beschreibt; sie steht im Beförderungspapier und auf dem Versandstück (ADR 3.1.2).', 2),
  (14, 'Verpackungsart', 'Die Art der Verpackung, z. B. Fass, Kanister, Kiste oder Sack; sie ist die Ziffer am Anfang des Verpackungscodes, z. B. 4 für Kiste in 4G (ADR 6.1.2.1).', 2),
  (15, 'Nettoexplosivstoffmasse', 'Die Gesamtmasse der explosiven Stoffe ohne Verpackungen, Gehäuse usw. (ADR 1.2.1).', 2);
INSERT INTO OBDALIO_REGULATION (REGULATION_ID, REGULATION_TRANSPORT_MODE, REGULATION_NAME, REGULATION_VERSION, REGULATION_MANDATORY) VALUES
  (1, 0, 'ADR', '2023', '2023-07-01 00:00:00'),
  (2, 1, 'RID', '2023', '2023-07-01 00:00:00'),
  (3, 2, 'IMDG-Code', '41-22', '2024-01-01 00:00:00'),
  (4, 3, 'IATA-DGR', '2024', '2024-01-01 00:00:00');
INSERT INTO OBDALIO_REG_CLASS (CLASS_ID, CLASS_NUMBER, CLASS_NAME) VALUES
  (1, '1', 'Explosive Stoffe und Gegenstände mit Explosivstoff'),
  (2, '2', 'Gase'),
  (3, '3', 'Entzündbare flüssige Stoffe'),
  (4, '4.1', 'Entzündbare feste Stoffe, selbstzersetzliche Stoffe, polymerisierende Stoffe und desensibilisierte explosive feste Stoffe'),
  (5, '4.2', 'Selbstentzündliche Stoffe'),
  (6, '4.3', 'Stoffe, die in Berührung mit Wasser entzündbare Gase entwickeln'),
  (7, '5.1', 'Entzündend (oxidierend) wirkende Stoffe'),
  (8, '5.2', 'Organische Peroxide'),
  (9, '6.1', 'Giftige Stoffe'),
  (10, '6.2', 'Ansteckungsgefährliche Stoffe'),
  (11, '7', 'Radioaktive Stoffe'),
  (12, '8', 'Ätzende Stoffe'),
  (13, '9', 'Verschiedene gefährliche Stoffe und Gegenstände');
INSERT INTO OBDALIO_REG_LABEL (LABEL_ID, LABEL_NAME, LABEL_CLASS_ID, LABEL_LAYOUT) VALUES
  (1, 'Gefahrzettel Nr. 1', 1, '1'),
  (2, 'Gefahrzettel Nr. 1.4', 1, '1.4'),
  (3, 'Gefahrzettel Nr. 1.5', 1, '1.5'),
  (4, 'Gefahrzettel Nr. 1.6', 1, '1.6'),
  (5, 'Gefahrzettel Nr. 1.4G', 1, '1.4G'),
  (6, 'Gefahrzettel Nr. 1.4S', 1, '1.4S'),
  (7, 'Gefahrzettel Nr. 2.1', 2, '2.1'),
  (8, 'Gefahrzettel Nr. 2.2', 2, '2.2'),
  (9, 'Gefahrzettel Nr. 2.3', 2, '2.3'),
  (10, 'Gefahrzettel Nr. 3', 3, '3'),
  (11, 'Gefahrzettel Nr. 4.1', 4, '4.1'),
  (12, 'Gefahrzettel Nr. 4.2', 5, '4.2'),
  (13, 'Gefahrzettel Nr. 4.3', 6, '4.3'),
  (14, 'Gefahrzettel Nr. 5.1', 7, '5.1'),
  (15, 'Gefahrzettel Nr. 5.2', 8, '5.2'),
  (16, 'Gefahrzettel Nr. 6.1', 9, '6.1'),
  (17, 'Gefahrzettel Nr. 6.2', 10, '6.2'),
  (18, 'Gefahrzettel Nr. 7A', 11, '7A'),
  (19, 'Gefahrzettel Nr. 7B', 11, '7B'),
  (20, 'Gefahrzettel Nr. 7C', 11, '7C'),
  (21, 'Gefahrzettel Nr. 7D', 11, '7D'),
  (22, 'Gefahrzettel Nr. 7E', 11, '7E'),
  (23, 'Gefahrzettel Nr. 8', 12, '8'),
  (24, 'Gefahrzettel Nr. 9', 13, '9'),
  (25, 'Gefahrzettel Nr. 9A', 13, '9A'),
  (26, 'Kennzeichen für umweltgefährdende Stoffe', NULL, 'EHS'),
  (27, 'Kennzeichen für begrenzte Mengen', NULL, 'LQ'),
  (28, 'Kennzeichen für begrenzte Mengen (Luftverkehr)', NULL, 'LQY'),
  (29, 'Kennzeichen für freigestellte Mengen', NULL, 'EQ'),
  (30, 'Kennzeichen nur mit Frachtflugzeug zulässig', NULL, 'CAO'),
  (31, 'Kennzeichen für Lithiumbatterien', NULL, 'LIB'),
  (32, 'Ausrichtungspfeile (This Side Up)', NULL, 'TSU'),
  (33, 'Nicht den Gefahrgutvorschriften unterstellt', NULL, 'NotSubjectOfRegulation');
INSERT INTO OBDALIO_REG_EXCEPTEDQUANTITY (EXCEPTEDQUANTITY_ID, EXCEPTEDQUANTITY_CODE, EXCEPTEDQUANTITY_INNER_QUANTITY, EXCEPTEDQUANTITY_OUTER_QUANTITY, EXCEPTEDQUANTITY_UNIT_DECADE) VALUES
  (1, 'E0', 0, 0, -3),
  (2, 'E1', 30, 1000, -3),
  (3, 'E2', 30, 500, -3),
  (4, 'E3', 30, 300, -3),
  (5, 'E4', 1, 500, -3),
  (6, 'E5', 1, 300, -3);
INSERT INTO OBDALIO_REG_IMDG_SEGREGATION_GROUP (SEGREGATION_ID, SEGREGATION_GROUP, SEGREGATION_GROUP_NAME_DE, SEGREGATION_GROUP_NAME_EN, SEGREGATION_GROUP_CODE) VALUES
  (1, 1, 'Säuren', 'Acids', 'SGG1'),
  (2, 2, 'Ammoniumverbindungen', 'Ammonium compounds', 'SGG2'),
  (3, 3, 'Bromate', 'Bromates', 'SGG3'),
  (4, 4, 'Chlorate', 'Chlorates', 'SGG4'),
  (5, 5, 'Chlorite', 'Chlorites', 'SGG5'),
  (6, 6, 'Cyanide', 'Cyanides', 'SGG6'),
  (7, 7, 'Schwermetalle und ihre Salze (einschliesslich ihrer metallorganischen Verbindungen)', 'Heavy metals and their salts (including their organometallic compounds)', 'SGG7'),
  (8, 8, 'Hypochlorite', 'Hypochlorites', 'SGG8'),
  (9, 9, 'Blei und Bleiverbindungen', 'Lead and its compounds', 'SGG9'),
  (10, 10, 'Flüssige halogenierte Kohlenwasserstoffe', 'Liquid halogenated hydrocarbons', 'SGG10'),
  (11, 11, 'Quecksilber und Quecksilberverbindungen', 'Mercury and mercury compounds', 'SGG11'),
  (12, 12, 'Nitrite und ihre Gemische', 'Nitrites and their mixtures', 'SGG12'),
  (13, 13, 'Perchlorate', 'Perchlorates', 'SGG13'),
  (14, 14, 'Permanganate', 'Permanganates', 'SGG14'),
  (15, 15, 'Metallpulver', 'Powdered metals', 'SGG15'),
  (16, 16, 'Peroxide', 'Peroxides', 'SGG16'),
  (17, 17, 'Azide', 'Azides', 'SGG17'),
  (18, 18, 'Alkalien', 'Alkalis', 'SGG18');
INSERT INTO OBDALIO_REG_PACKAGETYPE_STRING (STRING_ID, STRING_EN, STRING_FR, STRING_DE, STRING_IT) VALUES
  (1, 'Box', 'Caisse', 'Kiste', 'Cassa'),
  (2, 'Drum', 'Fût', 'Fass', 'Fusto'),
  (3, 'Jerrican', 'Jerricane', 'Kanister', 'Tanica'),
  (4, 'Bag', 'Sac', 'Sack', 'Sacco'),
  (5, 'Bottle', 'Bouteille', 'Flasche', 'Bottiglia'),
  (6, 'IBC', 'GRV', 'Grosspackmittel (IBC)', 'IBC'),
  (7, 'Large packaging', 'Grand emballage', 'Grossverpackung', 'Grande imballaggio'),
  (8, 'Cylinder', 'Bouteille à gaz', 'Gasflasche', 'Bombola'),
  (9, 'Can', 'Bidon', 'Dose', 'Lattina'),
  (10, 'Pail', 'Seau', 'Eimer', 'Secchio'),
  (11, 'Crate', 'Cageot', 'Verschlag', 'Gabbia'),
  (12, 'Tank container', 'Conteneur-citerne', 'Tankcontainer', 'Container cisterna'),
  (13, 'Tank vehicle', 'Véhicule-citerne', 'Tankfahrzeug', 'Veicolo cisterna'),
  (14, 'Construction site tank', 'Réservoir de chantier', 'Baustellentank', 'Serbatoio di cantiere'),
  (15, 'Boxes', 'Caisses', 'Kisten', 'Casse'),
  (16, 'Drums', 'Fûts', 'Fässer', 'Fusti'),
  (17, 'Jerricans', 'Jerricanes', 'Kanister', 'Taniche'),
  (18, 'Bags', 'Sacs', 'Säcke', 'Sacchi'),
  (19, 'Bottles', 'Bouteilles', 'Flaschen', 'Bottiglie'),
  (20, 'IBCs', 'GRV', 'Grosspackmittel (IBC)', 'IBC'),
  (21, 'Large packagings', 'Grands emballages', 'Grossverpackungen', 'Grandi imballaggi'),
  (22, 'Cylinders', 'Bouteilles à gaz', 'Gasflaschen', 'Bombole'),
  (23, 'Cans', 'Bidons', 'Dosen', 'Lattine'),
  (24, 'Pails', 'Seaux', 'Eimer', 'Secchi'),
  (25, 'Crates', 'Cageots', 'Verschläge', 'Gabbie'),
  (26, 'Tank containers', 'Conteneurs-citernes', 'Tankcontainer', 'Container cisterna'),
  (27, 'Tank vehicles', 'Véhicules-citernes', 'Tankfahrzeuge', 'Veicoli cisterna'),
  (28, 'Construction site tanks', 'Réservoirs de chantier', 'Baustellentanks', 'Serbatoi di cantiere'),
  (29, 'EMPTY PACKAGING', 'EMBALLAGE VIDE', 'LEERE VERPACKUNG', 'IMBALLAGGIO VUOTO'),
  (30, 'EMPTY RECEPTACLE', 'RÉCIPIENT VIDE', 'LEERES GEFÄSS', 'RECIPIENTE VUOTO'),
  (31, 'EMPTY IBC', 'GRV VIDE', 'LEERES GROSSPACKMITTEL', 'IBC VUOTO'),
  (32, 'EMPTY LARGE PACKAGING', 'GRAND EMBALLAGE VIDE', 'LEERE GROSSVERPACKUNG', 'GRANDE IMBALLAGGIO VUOTO'),
  (33, 'EMPTY TANK', 'CITERNE VIDE', 'LEERER TANK', 'CISTERNA VUOTA');
INSERT INTO OBDALIO_REG_PACKAGETYPE (PACKAGETYPE_ID, PACKAGETYPE_SINGULAR_STRING_ID, PACKAGETYPE_PLURAL_STRING_ID, PACKAGETYPE_EMPTY_EXPRESSION_STRING_ID, PACKAGETYPE_IS_TANK, PACKAGETYPE_ADR, PACKAGETYPE_RID, PACKAGETYPE_IMDG, PACKAGETYPE_IATA) VALUES
  (1, 1, 15, 29, 0, 1, 1, 1, 1),
  (2, 2, 16, 29, 0, 1, 1, 1, 1),
  (3, 3, 17, 29, 0, 1, 1, 1, 1),
  (4, 4, 18, 29, 0, 1, 1, 1, 1),
  (5, 5, 19, 30, 0, 1, 1, 1, 1),
  (6, 6, 20, 31, 0, 1, 1, 1, 0),
  (7, 7, 21, 32, 0, 1, 1, 1, 0),
  (8, 8, 22, 30, 0, 1, 1, 1, 1),
  (9, 9, 23, 29, 0, 1, 1, 1, 1),
  (10, 10, 24, 29, 0, 1, 1, 1, 1),
  (11, 11, 25, 29, 0, 1, 1, 1, 0),
  (12, 12, 26, 33, 1, 1, 1, 1, 0),
  (13, 13, 27, 33, 1, 1, 0, 0, 0),
  (14, 14, 28, 33, 1, 1, 0, 0, 0);
INSERT INTO OBDALIO_REG_PACKAGECODE_STRING (STRING_ID, STRING_EN, STRING_FR, STRING_DE) VALUES
  (1, 'Steel', 'Acier', 'Stahl'),
  (2, 'Aluminium', 'Aluminium', 'Aluminium'),
  (3, 'Plastics', 'Plastique', 'Kunststoff'),
  (4, 'Fibreboard', 'Carton', 'Pappe'),
  (5, 'Natural wood', 'Bois naturel', 'Naturholz'),
  (6, 'Fibre', 'Carton', 'Pappe'),
  (7, '', '', ''),
  (8, 'Non-removable head', 'Dessus non amovible', 'Nicht abnehmbarer Deckel'),
  (9, 'Removable head', 'Dessus amovible', 'Abnehmbarer Deckel'),
  (10, 'Ordinary', 'Ordinaire', 'Gewöhnlich'),
  (11, 'Solid', 'Rigide', 'Starr'),
  (12, 'Film', 'Film', 'Folie'),
  (13, 'Rigid, for liquids', 'Rigide, pour liquides', 'Starr, für flüssige Stoffe');
INSERT INTO OBDALIO_REG_PACKAGECODE (PACKAGECODE_ID, PACKAGECODE_PACKAGETYPE_ID, PACKAGECODE_MATERIAL_STRING_ID, PACKAGECODE_CATEGORY_STRING_ID, PACKAGECODE_CODE, PACKAGECODE_ADR_SUBSECTION) VALUES
  (1, 2, 1, 8, '1A1', '6.1.4.1'),
  (2, 2, 1, 9, '1A2', '6.1.4.1'),
  (3, 2, 2, 8, '1B1', '6.1.4.2'),
  (4, 2, 6, 7, '1G', '6.1.4.7'),
  (5, 2, 3, 8, '1H1', '6.1.4.8'),
  (6, 2, 3, 9, '1H2', '6.1.4.8'),
  (7, 3, 1, 8, '3A1', '6.1.4.4'),
  (8, 3, 3, 8, '3H1', '6.1.4.8'),
  (9, 3, 3, 9, '3H2', '6.1.4.8'),
  (10, 1, 5, 10, '4C1', '6.1.4.9'),
  (11, 1, 4, 7, '4G', '6.1.4.12'),
  (12, 1, 3, 11, '4H2', '6.1.4.13'),
  (13, 4, 3, 12, '5H4', '6.1.4.16'),
  (14, 6, 3, 13, '31H1', '6.5.5.3');
-- Hazard substances offered to the hazard substance items of an article (FormHazardSubstanceItem).
INSERT INTO OBDALIO_REG_HAZARDSUBSTANCE_STRING (STRING_ID, STRING_EN, STRING_FR, STRING_DE) VALUES
  (1, 'acetone', 'acétone', 'Aceton'),
  (2, 'toluene', 'toluène', 'Toluol'),
  (3, 'ethanol', 'éthanol', 'Ethanol');
INSERT INTO OBDALIO_REG_HAZARDSUBSTANCE (HAZARDSUBSTANCE_ID, HAZARDSUBSTANCE_NAME_STRING_ID, HAZARDSUBSTANCE_CAS_NUMBER) VALUES
  (1, 1, '67-64-1'),
  (2, 2, '108-88-3'),
  (3, 3, '64-17-5');
-- Lithium metal batteries, the other entries of the lithium-battery selector (LithiumBatteryGuide).
INSERT INTO OBDALIO_REG_ADR_DGLIST (DGLIST_ID, DGLIST_ACCEPTANCE, DGLIST_UN_NUMBER, DGLIST_PROPER_SHIPPING_NAME_DE, DGLIST_PROPER_SHIPPING_NAME_EN, DGLIST_ADDITIONAL_DESCRIPTION_DE, DGLIST_ADDITIONAL_DESCRIPTION_EN, DGLIST_CLASS_ID, DGLIST_PACKING_GROUP, DGLIST_LABELS, DGLIST_MARINE_POLLUTANT, DGLIST_EXCEPTEDQUANTITY_ID, DGLIST_LIMITED_QUANTITY, DGLIST_SPECIAL_PROVISIONS, DGLIST_REMOVED, DGLIST_PROPER_SHIPPING_NAME_FR, DGLIST_ADDITIONAL_DESCRIPTION_FR, DGLIST_PROPER_SHIPPING_NAME_IT, DGLIST_ADDITIONAL_DESCRIPTION_IT, DGLIST_PROPER_SHIPPING_NAME_CZ, DGLIST_ADDITIONAL_DESCRIPTION_CZ, DGLIST_HIGH_RISK, DGLIST_OBJECT, DGLIST_IS_TECHNICAL_NAME_REQUIRED, DGLIST_IS_NET_EXPLOSIVE_MASS_REQUIRED, DGLIST_CLASSIFICATIONCODE_CODE, DGLIST_TRANSPORT_CATEGORY, DGLIST_EXEMPTION_QUANTITY_MULTIPLIER, DGLIST_EXEMPTION_QUANTITY_UNIT_SYMBOL, DGLIST_TUNNEL_RESTRICTION_CODE, DGLIST_HAZARD_NUMBER) VALUES
  (20, 1, '3090', 'LITHIUM-METALL-BATTERIEN (einschliesslich Batterien aus Lithiumlegierung)', 'LITHIUM METAL BATTERIES (including lithium alloy batteries)', '', '', 13, '', '9A', 0, 1, '0', '188; 230; 310; 376; 377; 387; 636; 670', NULL, 'PILES AU LITHIUM MÉTAL (y compris les piles à alliage de lithium)', '', NULL, NULL, NULL, NULL, 0, 1, 0, 0, 'M4', '2', 3, 'kg', '(E)', ''),
  (21, 1, '3091', 'LITHIUM-METALL-BATTERIEN IN AUSRÜSTUNGEN oder LITHIUM-METALL-BATTERIEN, MIT AUSRÜSTUNGEN VERPACKT (einschliesslich Batterien aus Lithiumlegierung)', 'LITHIUM METAL BATTERIES CONTAINED IN EQUIPMENT or LITHIUM METAL BATTERIES PACKED WITH EQUIPMENT (including lithium alloy batteries)', '', '', 13, '', '9A', 0, 1, '0', '188; 230; 310; 360; 376; 377; 387; 390; 670', NULL, 'PILES AU LITHIUM MÉTAL CONTENUES DANS UN ÉQUIPEMENT ou PILES AU LITHIUM MÉTAL EMBALLÉES AVEC UN ÉQUIPEMENT (y compris les piles à alliage de lithium)', '', NULL, NULL, NULL, NULL, 0, 1, 0, 0, 'M4', '2', 3, 'kg', '(E)', '');
INSERT INTO OBDALIO_REG_RID_DGLIST (DGLIST_ID, DGLIST_ACCEPTANCE, DGLIST_UN_NUMBER, DGLIST_PROPER_SHIPPING_NAME_DE, DGLIST_PROPER_SHIPPING_NAME_EN, DGLIST_ADDITIONAL_DESCRIPTION_DE, DGLIST_ADDITIONAL_DESCRIPTION_EN, DGLIST_CLASS_ID, DGLIST_PACKING_GROUP, DGLIST_LABELS, DGLIST_MARINE_POLLUTANT, DGLIST_EXCEPTEDQUANTITY_ID, DGLIST_LIMITED_QUANTITY, DGLIST_SPECIAL_PROVISIONS, DGLIST_REMOVED, DGLIST_PROPER_SHIPPING_NAME_FR, DGLIST_ADDITIONAL_DESCRIPTION_FR, DGLIST_CLASSIFICATIONCODE_CODE, DGLIST_HAZARD_NUMBER) VALUES
  (20, 1, '3090', 'LITHIUM-METALL-BATTERIEN (einschliesslich Batterien aus Lithiumlegierung)', 'LITHIUM METAL BATTERIES (including lithium alloy batteries)', '', '', 13, '', '9A', 0, 1, '0', '188; 230; 310; 376; 377; 387; 636; 670', NULL, 'PILES AU LITHIUM MÉTAL (y compris les piles à alliage de lithium)', '', 'M4', ''),
  (21, 1, '3091', 'LITHIUM-METALL-BATTERIEN IN AUSRÜSTUNGEN oder LITHIUM-METALL-BATTERIEN, MIT AUSRÜSTUNGEN VERPACKT (einschliesslich Batterien aus Lithiumlegierung)', 'LITHIUM METAL BATTERIES CONTAINED IN EQUIPMENT or LITHIUM METAL BATTERIES PACKED WITH EQUIPMENT (including lithium alloy batteries)', '', '', 13, '', '9A', 0, 1, '0', '188; 230; 310; 360; 376; 377; 387; 390; 670', NULL, 'PILES AU LITHIUM MÉTAL CONTENUES DANS UN ÉQUIPEMENT ou PILES AU LITHIUM MÉTAL EMBALLÉES AVEC UN ÉQUIPEMENT (y compris les piles à alliage de lithium)', '', 'M4', '');
INSERT INTO OBDALIO_REG_IMDG_DGLIST (DGLIST_ID, DGLIST_ACCEPTANCE, DGLIST_UN_NUMBER, DGLIST_PROPER_SHIPPING_NAME_DE, DGLIST_PROPER_SHIPPING_NAME_EN, DGLIST_ADDITIONAL_DESCRIPTION_DE, DGLIST_ADDITIONAL_DESCRIPTION_EN, DGLIST_CLASS_ID, DGLIST_PACKING_GROUP, DGLIST_LABELS, DGLIST_MARINE_POLLUTANT, DGLIST_EXCEPTEDQUANTITY_ID, DGLIST_LIMITED_QUANTITY, DGLIST_SPECIAL_PROVISIONS, DGLIST_REMOVED, DGLIST_EMS_CODE, DGLIST_STOWAGE_AND_HANDLING, DGLIST_SEGREGATION) VALUES
  (20, 1, '3090', 'LITHIUM-METALL-BATTERIEN (einschliesslich Batterien aus Lithiumlegierung)', 'LITHIUM METAL BATTERIES (including lithium alloy batteries)', '', '', 13, '', '9A', 0, 1, '0', '188; 230; 310; 376; 377; 384; 387', NULL, 'F-A, S-I', 'Category A', ''),
  (21, 1, '3091', 'LITHIUM-METALL-BATTERIEN IN AUSRÜSTUNGEN oder LITHIUM-METALL-BATTERIEN, MIT AUSRÜSTUNGEN VERPACKT (einschliesslich Batterien aus Lithiumlegierung)', 'LITHIUM METAL BATTERIES CONTAINED IN EQUIPMENT or LITHIUM METAL BATTERIES PACKED WITH EQUIPMENT (including lithium alloy batteries)', '', '', 13, '', '9A', 0, 1, '0', '188; 230; 310; 360; 376; 377; 384; 387; 390', NULL, 'F-A, S-I', 'Category A', '');
INSERT INTO OBDALIO_REG_IATA_DGLIST (DGLIST_ID, DGLIST_ACCEPTANCE, DGLIST_UN_NUMBER, DGLIST_PROPER_SHIPPING_NAME_DE, DGLIST_PROPER_SHIPPING_NAME_EN, DGLIST_ADDITIONAL_DESCRIPTION_DE, DGLIST_ADDITIONAL_DESCRIPTION_EN, DGLIST_CLASS_ID, DGLIST_PACKING_GROUP, DGLIST_LABELS, DGLIST_MARINE_POLLUTANT, DGLIST_EXCEPTEDQUANTITY_ID, DGLIST_LIMITED_QUANTITY, DGLIST_SPECIAL_PROVISIONS, DGLIST_REMOVED, DGLIST_TECHNICAL_NAME_IS_REQUIRED, DGLIST_LIMITED_QUANTITY_PACKING_INSTRUCTION, DGLIST_PACKING_INSTRUCTION, DGLIST_NET_QUANTITY, DGLIST_PACKING_INSTRUCTION_CAO, DGLIST_NET_QUANTITY_CAO, DGLIST_ERG_CODE) VALUES
  (20, 1, '3090', 'LITHIUM-METALL-BATTERIEN (einschliesslich Batterien aus Lithiumlegierung)', 'Lithium metal batteries', '', '', 13, '', '9A', 0, 1, 'forbidden', 'A88; A99; A154; A164; A183; A201', NULL, 0, 'forbidden', 'forbidden', 'forbidden', '968', 'see 968', '12FZ'),
  (21, 1, '3091', 'LITHIUM-METALL-BATTERIEN IN AUSRÜSTUNGEN oder LITHIUM-METALL-BATTERIEN, MIT AUSRÜSTUNGEN VERPACKT (einschliesslich Batterien aus Lithiumlegierung)', 'Lithium metal batteries contained in equipment', '', '', 13, '', '9A', 0, 1, 'forbidden', 'A48; A99; A154; A164; A181; A185', NULL, 0, 'forbidden', '970', '5 kg', '970', '35 kg', '12FZ'),
  (22, 1, '3091', 'LITHIUM-METALL-BATTERIEN IN AUSRÜSTUNGEN oder LITHIUM-METALL-BATTERIEN, MIT AUSRÜSTUNGEN VERPACKT (einschliesslich Batterien aus Lithiumlegierung)', 'Lithium metal batteries packed with equipment', '', '', 13, '', '9A', 0, 1, 'forbidden', 'A88; A99; A154; A164; A181; A185', NULL, 0, 'forbidden', '969', '5 kg', '969', '35 kg', '12FZ');
INSERT INTO OBDALIO_REG_ADR_DGLIST (DGLIST_ID, DGLIST_ACCEPTANCE, DGLIST_UN_NUMBER, DGLIST_PROPER_SHIPPING_NAME_DE, DGLIST_PROPER_SHIPPING_NAME_EN, DGLIST_ADDITIONAL_DESCRIPTION_DE, DGLIST_ADDITIONAL_DESCRIPTION_EN, DGLIST_CLASS_ID, DGLIST_PACKING_GROUP, DGLIST_LABELS, DGLIST_MARINE_POLLUTANT, DGLIST_EXCEPTEDQUANTITY_ID, DGLIST_LIMITED_QUANTITY, DGLIST_SPECIAL_PROVISIONS, DGLIST_REMOVED, DGLIST_PROPER_SHIPPING_NAME_FR, DGLIST_ADDITIONAL_DESCRIPTION_FR, DGLIST_PROPER_SHIPPING_NAME_IT, DGLIST_ADDITIONAL_DESCRIPTION_IT, DGLIST_PROPER_SHIPPING_NAME_CZ, DGLIST_ADDITIONAL_DESCRIPTION_CZ, DGLIST_HIGH_RISK, DGLIST_OBJECT, DGLIST_IS_TECHNICAL_NAME_REQUIRED, DGLIST_IS_NET_EXPLOSIVE_MASS_REQUIRED, DGLIST_CLASSIFICATIONCODE_CODE, DGLIST_TRANSPORT_CATEGORY, DGLIST_EXEMPTION_QUANTITY_MULTIPLIER, DGLIST_EXEMPTION_QUANTITY_UNIT_SYMBOL, DGLIST_TUNNEL_RESTRICTION_CODE, DGLIST_HAZARD_NUMBER) VALUES
  (1, 1, '0012', 'PATRONEN FÜR WAFFEN MIT INERTEM GESCHOSS oder PATRONEN FÜR HANDFEUERWAFFEN', 'CARTRIDGES FOR WEAPONS, INERT PROJECTILE or CARTRIDGES, SMALL ARMS', '', '', 1, '', '1.4', 0, 1, '5 kg', '364', NULL, 'CARTOUCHES POUR ARMES À PROJECTILE INERTE ou CARTOUCHES POUR ARMES DE PETIT CALIBRE', '', NULL, NULL, NULL, NULL, 0, 1, 0, 1, '1.4S', '4', 0, 'kg', '(E)', ''),
  (2, 1, '0336', 'FEUERWERKSKÖRPER', 'FIREWORKS', '', '', 1, '', '1.4', 0, 1, '0', '645; 651', NULL, 'ARTIFICES DE DIVERTISSEMENT', '', NULL, NULL, NULL, NULL, 0, 1, 0, 1, '1.4G', '2', 3, 'kg', '(E)', ''),
  (3, 1, '1090', 'ACETON', 'ACETONE', '', '', 3, 'II', '3', 0, 3, '1 L', '', NULL, 'ACÉTONE', '', NULL, NULL, NULL, NULL, 0, 0, 0, 0, 'F1', '2', 3, 'L', '(D/E)', '33'),
  (4, 1, '1203', 'BENZIN oder OTTOKRAFTSTOFF', 'MOTOR SPIRIT or GASOLINE or PETROL', '', '', 3, 'II', '3', 0, 3, '1 L', '243; 534; 664', NULL, 'ESSENCE', '', NULL, NULL, NULL, NULL, 0, 0, 0, 0, 'F1', '2', 3, 'L', '(D/E)', '33'),
  (5, 1, '1263', 'FARBE (einschliesslich Farbe, Lack, Emaille, Beize, Schellack, Firnis, Politur, flüssiger Füllstoff und flüssige Lackgrundlage) oder FARBZUBEHÖRSTOFFE (einschliesslich Farbverdünnung und Lösungsmittel)', 'PAINT (including paint, lacquer, enamel, stain, shellac, varnish, polish, liquid filler and liquid lacquer base) or PAINT RELATED MATERIAL (including paint thinning and reducing compound)', '', '', 3, 'II', '3', 0, 3, '5 L', '163; 367; 640D; 650', NULL, 'PEINTURES (y compris peintures, laques, émaux, couleurs, shellac, vernis, cirages, encaustiques, enduits d''apprêt et bases liquides pour laques) ou MATIÈRES APPARENTÉES AUX PEINTURES (y compris solvants et diluants pour peintures)', '', NULL, NULL, NULL, NULL, 0, 0, 0, 0, 'F1', '2', 3, 'L', '(D/E)', '33'),
  (6, 1, '1263', 'FARBE (einschliesslich Farbe, Lack, Emaille, Beize, Schellack, Firnis, Politur, flüssiger Füllstoff und flüssige Lackgrundlage) oder FARBZUBEHÖRSTOFFE (einschliesslich Farbverdünnung und Lösungsmittel)', 'PAINT (including paint, lacquer, enamel, stain, shellac, varnish, polish, liquid filler and liquid lacquer base) or PAINT RELATED MATERIAL (including paint thinning and reducing compound)', '', '', 3, 'III', '3', 0, 2, '5 L', '163; 367; 650', NULL, 'PEINTURES (y compris peintures, laques, émaux, couleurs, shellac, vernis, cirages, encaustiques, enduits d''apprêt et bases liquides pour laques) ou MATIÈRES APPARENTÉES AUX PEINTURES (y compris solvants et diluants pour peintures)', '', NULL, NULL, NULL, NULL, 0, 0, 0, 0, 'F1', '3', 1, 'L', '(D/E)', '30'),
  (7, 1, '1791', 'HYPOCHLORITLÖSUNG', 'HYPOCHLORITE SOLUTION', '', '', 12, 'II', '8', 0, 3, '1 L', '521', NULL, 'HYPOCHLORITE EN SOLUTION', '', NULL, NULL, NULL, NULL, 0, 0, 0, 0, 'C9', '2', 3, 'L', '(E)', '80'),
  (8, 1, '1791', 'HYPOCHLORITLÖSUNG', 'HYPOCHLORITE SOLUTION', '', '', 12, 'III', '8', 0, 2, '5 L', '521', NULL, 'HYPOCHLORITE EN SOLUTION', '', NULL, NULL, NULL, NULL, 0, 0, 0, 0, 'C9', '3', 1, 'L', '(E)', '80'),
  (9, 1, '1950', 'DRUCKGASPACKUNGEN', 'AEROSOLS', 'erstickend', 'asphyxiant', 2, '', '2.2', 0, 1, '1 L', '190; 327; 344; 625', NULL, 'AÉROSOLS', '', NULL, NULL, NULL, NULL, 0, 1, 0, 0, '5A', '3', 1, 'kg', '(E)', ''),
  (10, 1, '1950', 'DRUCKGASPACKUNGEN', 'AEROSOLS', 'entzündbar', 'flammable', 2, '', '2.1', 0, 1, '1 L', '190; 327; 344; 625', NULL, 'AÉROSOLS', '', NULL, NULL, NULL, NULL, 0, 1, 0, 0, '5F', '2', 3, 'kg', '(D)', ''),
  (11, 1, '3480', 'LITHIUM-IONEN-BATTERIEN (einschliesslich Lithium-Ionen-Polymer-Batterien)', 'LITHIUM ION BATTERIES (including lithium ion polymer batteries)', '', '', 13, '', '9A', 0, 1, '0', '188; 230; 310; 348; 376; 377; 387; 636; 670', NULL, 'PILES AU LITHIUM IONIQUE (y compris les piles au lithium ionique à membrane polymère)', '', NULL, NULL, NULL, NULL, 0, 1, 0, 0, 'M4', '2', 3, 'kg', '(E)', ''),
  (12, 1, '3481', 'LITHIUM-IONEN-BATTERIEN IN AUSRÜSTUNGEN oder LITHIUM-IONEN-BATTERIEN, MIT AUSRÜSTUNGEN VERPACKT (einschliesslich Lithium-Ionen-Polymer-Batterien)', 'LITHIUM ION BATTERIES CONTAINED IN EQUIPMENT or LITHIUM ION BATTERIES PACKED WITH EQUIPMENT (including lithium ion polymer batteries)', '', '', 13, '', '9A', 0, 1, '0', '188; 230; 310; 348; 360; 376; 377; 387; 390; 670', NULL, 'PILES AU LITHIUM IONIQUE CONTENUES DANS UN ÉQUIPEMENT ou PILES AU LITHIUM IONIQUE EMBALLÉES AVEC UN ÉQUIPEMENT (y compris les piles au lithium ionique à membrane polymère)', '', NULL, NULL, NULL, NULL, 0, 1, 0, 0, 'M4', '2', 3, 'kg', '(E)', '');
INSERT INTO OBDALIO_REG_RID_DGLIST (DGLIST_ID, DGLIST_ACCEPTANCE, DGLIST_UN_NUMBER, DGLIST_PROPER_SHIPPING_NAME_DE, DGLIST_PROPER_SHIPPING_NAME_EN, DGLIST_ADDITIONAL_DESCRIPTION_DE, DGLIST_ADDITIONAL_DESCRIPTION_EN, DGLIST_CLASS_ID, DGLIST_PACKING_GROUP, DGLIST_LABELS, DGLIST_MARINE_POLLUTANT, DGLIST_EXCEPTEDQUANTITY_ID, DGLIST_LIMITED_QUANTITY, DGLIST_SPECIAL_PROVISIONS, DGLIST_REMOVED, DGLIST_PROPER_SHIPPING_NAME_FR, DGLIST_ADDITIONAL_DESCRIPTION_FR, DGLIST_CLASSIFICATIONCODE_CODE, DGLIST_HAZARD_NUMBER) VALUES
  (1, 1, '0012', 'PATRONEN FÜR WAFFEN MIT INERTEM GESCHOSS oder PATRONEN FÜR HANDFEUERWAFFEN', 'CARTRIDGES FOR WEAPONS, INERT PROJECTILE or CARTRIDGES, SMALL ARMS', '', '', 1, '', '1.4', 0, 1, '5 kg', '364', NULL, 'CARTOUCHES POUR ARMES À PROJECTILE INERTE ou CARTOUCHES POUR ARMES DE PETIT CALIBRE', '', '1.4S', ''),
  (2, 1, '0336', 'FEUERWERKSKÖRPER', 'FIREWORKS', '', '', 1, '', '1.4', 0, 1, '0', '645; 651', NULL, 'ARTIFICES DE DIVERTISSEMENT', '', '1.4G', ''),
  (3, 1, '1090', 'ACETON', 'ACETONE', '', '', 3, 'II', '3', 0, 3, '1 L', '', NULL, 'ACÉTONE', '', 'F1', '33'),
  (4, 1, '1203', 'BENZIN oder OTTOKRAFTSTOFF', 'MOTOR SPIRIT or GASOLINE or PETROL', '', '', 3, 'II', '3', 0, 3, '1 L', '243; 534; 664', NULL, 'ESSENCE', '', 'F1', '33'),
  (5, 1, '1263', 'FARBE (einschliesslich Farbe, Lack, Emaille, Beize, Schellack, Firnis, Politur, flüssiger Füllstoff und flüssige Lackgrundlage) oder FARBZUBEHÖRSTOFFE (einschliesslich Farbverdünnung und Lösungsmittel)', 'PAINT (including paint, lacquer, enamel, stain, shellac, varnish, polish, liquid filler and liquid lacquer base) or PAINT RELATED MATERIAL (including paint thinning and reducing compound)', '', '', 3, 'II', '3', 0, 3, '5 L', '163; 367; 640D; 650', NULL, 'PEINTURES (y compris peintures, laques, émaux, couleurs, shellac, vernis, cirages, encaustiques, enduits d''apprêt et bases liquides pour laques) ou MATIÈRES APPARENTÉES AUX PEINTURES (y compris solvants et diluants pour peintures)', '', 'F1', '33'),
  (6, 1, '1263', 'FARBE (einschliesslich Farbe, Lack, Emaille, Beize, Schellack, Firnis, Politur, flüssiger Füllstoff und flüssige Lackgrundlage) oder FARBZUBEHÖRSTOFFE (einschliesslich Farbverdünnung und Lösungsmittel)', 'PAINT (including paint, lacquer, enamel, stain, shellac, varnish, polish, liquid filler and liquid lacquer base) or PAINT RELATED MATERIAL (including paint thinning and reducing compound)', '', '', 3, 'III', '3', 0, 2, '5 L', '163; 367; 650', NULL, 'PEINTURES (y compris peintures, laques, émaux, couleurs, shellac, vernis, cirages, encaustiques, enduits d''apprêt et bases liquides pour laques) ou MATIÈRES APPARENTÉES AUX PEINTURES (y compris solvants et diluants pour peintures)', '', 'F1', '30'),
  (7, 1, '1791', 'HYPOCHLORITLÖSUNG', 'HYPOCHLORITE SOLUTION', '', '', 12, 'II', '8', 0, 3, '1 L', '521', NULL, 'HYPOCHLORITE EN SOLUTION', '', 'C9', '80'),
  (8, 1, '1791', 'HYPOCHLORITLÖSUNG', 'HYPOCHLORITE SOLUTION', '', '', 12, 'III', '8', 0, 2, '5 L', '521', NULL, 'HYPOCHLORITE EN SOLUTION', '', 'C9', '80'),
  (9, 1, '1950', 'DRUCKGASPACKUNGEN', 'AEROSOLS', 'erstickend', 'asphyxiant', 2, '', '2.2', 0, 1, '1 L', '190; 327; 344; 625', NULL, 'AÉROSOLS', '', '5A', ''),
  (10, 1, '1950', 'DRUCKGASPACKUNGEN', 'AEROSOLS', 'entzündbar', 'flammable', 2, '', '2.1', 0, 1, '1 L', '190; 327; 344; 625', NULL, 'AÉROSOLS', '', '5F', ''),
  (11, 1, '3480', 'LITHIUM-IONEN-BATTERIEN (einschliesslich Lithium-Ionen-Polymer-Batterien)', 'LITHIUM ION BATTERIES (including lithium ion polymer batteries)', '', '', 13, '', '9A', 0, 1, '0', '188; 230; 310; 348; 376; 377; 387; 636; 670', NULL, 'PILES AU LITHIUM IONIQUE (y compris les piles au lithium ionique à membrane polymère)', '', 'M4', ''),
  (12, 1, '3481', 'LITHIUM-IONEN-BATTERIEN IN AUSRÜSTUNGEN oder LITHIUM-IONEN-BATTERIEN, MIT AUSRÜSTUNGEN VERPACKT (einschliesslich Lithium-Ionen-Polymer-Batterien)', 'LITHIUM ION BATTERIES CONTAINED IN EQUIPMENT or LITHIUM ION BATTERIES PACKED WITH EQUIPMENT (including lithium ion polymer batteries)', '', '', 13, '', '9A', 0, 1, '0', '188; 230; 310; 348; 360; 376; 377; 387; 390; 670', NULL, 'PILES AU LITHIUM IONIQUE CONTENUES DANS UN ÉQUIPEMENT ou PILES AU LITHIUM IONIQUE EMBALLÉES AVEC UN ÉQUIPEMENT (y compris les piles au lithium ionique à membrane polymère)', '', 'M4', '');
INSERT INTO OBDALIO_REG_IMDG_DGLIST (DGLIST_ID, DGLIST_ACCEPTANCE, DGLIST_UN_NUMBER, DGLIST_PROPER_SHIPPING_NAME_DE, DGLIST_PROPER_SHIPPING_NAME_EN, DGLIST_ADDITIONAL_DESCRIPTION_DE, DGLIST_ADDITIONAL_DESCRIPTION_EN, DGLIST_CLASS_ID, DGLIST_PACKING_GROUP, DGLIST_LABELS, DGLIST_MARINE_POLLUTANT, DGLIST_EXCEPTEDQUANTITY_ID, DGLIST_LIMITED_QUANTITY, DGLIST_SPECIAL_PROVISIONS, DGLIST_REMOVED, DGLIST_EMS_CODE, DGLIST_STOWAGE_AND_HANDLING, DGLIST_SEGREGATION) VALUES
  (1, 1, '1090', 'ACETON', 'ACETONE', '', '', 3, 'II', '3', 0, 3, '1 L', '', NULL, 'F-E, S-D', '', ''),
  (2, 1, '1203', 'BENZIN oder OTTOKRAFTSTOFF', 'MOTOR SPIRIT or GASOLINE or PETROL', '', '', 3, 'II', '3', 0, 3, '1 L', '243', NULL, 'F-E, S-E', 'Category E', ''),
  (3, 1, '1263', 'FARBE (einschliesslich Farbe, Lack, Emaille, Beize, Schellack, Firnis, Politur, flüssiger Füllstoff und flüssige Lackgrundlage) oder FARBZUBEHÖRSTOFFE (einschliesslich Farbverdünnung und Lösungsmittel)', 'PAINT (including paint, lacquer, enamel, stain, shellac, varnish, polish, liquid filler and liquid lacquer base) or PAINT RELATED MATERIAL (including paint thinning and reducing compound)', '', '', 3, 'II', '3', 0, 3, '5 L', '163; 367', NULL, 'F-E, S-E', '', ''),
  (4, 1, '1263', 'FARBE (einschliesslich Farbe, Lack, Emaille, Beize, Schellack, Firnis, Politur, flüssiger Füllstoff und flüssige Lackgrundlage) oder FARBZUBEHÖRSTOFFE (einschliesslich Farbverdünnung und Lösungsmittel)', 'PAINT (including paint, lacquer, enamel, stain, shellac, varnish, polish, liquid filler and liquid lacquer base) or PAINT RELATED MATERIAL (including paint thinning and reducing compound)', '', '', 3, 'III', '3', 0, 2, '5 L', '163; 367', NULL, 'F-E, S-E', '', ''),
  (5, 1, '1791', 'HYPOCHLORITLÖSUNG', 'HYPOCHLORITE SOLUTION', '', '', 12, 'II', '8', 0, 3, '1 L', '', NULL, 'F-A, S-B', '', 'SGG8'),
  (6, 1, '1791', 'HYPOCHLORITLÖSUNG', 'HYPOCHLORITE SOLUTION', '', '', 12, 'III', '8', 0, 2, '5 L', '', NULL, 'F-A, S-B', '', 'SGG8'),
  (7, 1, '1950', 'DRUCKGASPACKUNGEN', 'AEROSOLS', '', '', 2, '', '2.1', 0, 1, '1000 ml', '63; 190; 277; 327; 344; 381; 959', NULL, 'F-D, S-U', '', ''),
  (8, 1, '3480', 'LITHIUM-IONEN-BATTERIEN (einschliesslich Lithium-Ionen-Polymer-Batterien)', 'LITHIUM ION BATTERIES (including lithium ion polymer batteries)', '', '', 13, '', '9A', 0, 1, '0', '188; 230; 310; 348; 376; 377; 384; 387', NULL, 'F-A, S-I', 'Category A', ''),
  (9, 1, '3481', 'LITHIUM-IONEN-BATTERIEN IN AUSRÜSTUNGEN oder LITHIUM-IONEN-BATTERIEN, MIT AUSRÜSTUNGEN VERPACKT (einschliesslich Lithium-Ionen-Polymer-Batterien)', 'LITHIUM ION BATTERIES CONTAINED IN EQUIPMENT or LITHIUM ION BATTERIES PACKED WITH EQUIPMENT (including lithium ion polymer batteries)', '', '', 13, '', '9A', 0, 1, '0', '188; 230; 310; 348; 360; 376; 377; 384; 387; 390', NULL, 'F-A, S-I', 'Category A', '');
INSERT INTO OBDALIO_REG_IATA_DGLIST (DGLIST_ID, DGLIST_ACCEPTANCE, DGLIST_UN_NUMBER, DGLIST_PROPER_SHIPPING_NAME_DE, DGLIST_PROPER_SHIPPING_NAME_EN, DGLIST_ADDITIONAL_DESCRIPTION_DE, DGLIST_ADDITIONAL_DESCRIPTION_EN, DGLIST_CLASS_ID, DGLIST_PACKING_GROUP, DGLIST_LABELS, DGLIST_MARINE_POLLUTANT, DGLIST_EXCEPTEDQUANTITY_ID, DGLIST_LIMITED_QUANTITY, DGLIST_SPECIAL_PROVISIONS, DGLIST_REMOVED, DGLIST_TECHNICAL_NAME_IS_REQUIRED, DGLIST_LIMITED_QUANTITY_PACKING_INSTRUCTION, DGLIST_PACKING_INSTRUCTION, DGLIST_NET_QUANTITY, DGLIST_PACKING_INSTRUCTION_CAO, DGLIST_NET_QUANTITY_CAO, DGLIST_ERG_CODE) VALUES
  (1, 1, '1090', 'ACETON', 'Acetone', '', '', 3, 'II', '3', 0, 3, '1 L', '', NULL, 0, 'Y341', '353', '5 L', '364', '60 L', '3H'),
  (2, 1, '1203', 'BENZIN oder OTTOKRAFTSTOFF', 'Gasoline', '', '', 3, 'II', '3', 0, 3, '1 L', 'A100', NULL, 0, 'Y341', '353', '5 L', '364', '60 L', '3H'),
  (3, 1, '1263', 'FARBE (einschliesslich Farbe, Lack, Emaille, Beize, Schellack, Firnis, Politur, flüssiger Füllstoff und flüssige Lackgrundlage) oder FARBZUBEHÖRSTOFFE (einschliesslich Farbverdünnung und Lösungsmittel)', 'Paint', '', '', 3, 'II', '3', 0, 3, '1 L', 'A3; A72; A192', NULL, 0, 'Y341', '353', '5 L', '364', '60 L', '3L'),
  (4, 1, '1263', 'FARBE (einschliesslich Farbe, Lack, Emaille, Beize, Schellack, Firnis, Politur, flüssiger Füllstoff und flüssige Lackgrundlage) oder FARBZUBEHÖRSTOFFE (einschliesslich Farbverdünnung und Lösungsmittel)', 'Paint', '', '', 3, 'III', '3', 0, 2, '10 L', 'A3; A72; A192', NULL, 0, 'Y344', '355', '60 L', '366', '220 L', '3L'),
  (5, 1, '1791', 'HYPOCHLORITLÖSUNG', 'Hypochlorite solution', '', '', 12, 'II', '8', 0, 3, '0.5 L', 'A3; A803', NULL, 0, 'Y840', '851', '1 L', '855', '30 L', '8L'),
  (6, 1, '1791', 'HYPOCHLORITLÖSUNG', 'Hypochlorite solution', '', '', 12, 'III', '8', 0, 2, '1 L', 'A3; A803', NULL, 0, 'Y841', '852', '5 L', '856', '60 L', '8L'),
  (7, 1, '1950', 'DRUCKGASPACKUNGEN', 'Aerosols, flammable', '', '', 2, '', '2.1', 0, 1, '30 kg G', 'A145; A167; A802', NULL, 0, 'Y203', '203', '75 kg', '203', '150 kg', '10L'),
  (8, 1, '1950', 'DRUCKGASPACKUNGEN', 'Aerosols, non-flammable', '', '', 2, '', '2.2', 0, 1, '30 kg G', 'A98; A145; A167; A802', NULL, 0, 'Y203', '203', '75 kg', '203', '150 kg', '2L'),
  (9, 1, '3480', 'LITHIUM-IONEN-BATTERIEN (einschliesslich Lithium-Ionen-Polymer-Batterien)', 'Lithium ion batteries', '', '', 13, '', '9A', 0, 1, 'forbidden', 'A88; A99; A154; A164; A183; A201; A331; A334; A802', NULL, 0, 'forbidden', 'forbidden', 'forbidden', '965', 'see 965', '12FZ'),
  (10, 1, '3481', 'LITHIUM-IONEN-BATTERIEN IN AUSRÜSTUNGEN oder LITHIUM-IONEN-BATTERIEN, MIT AUSRÜSTUNGEN VERPACKT (einschliesslich Lithium-Ionen-Polymer-Batterien)', 'Lithium ion batteries contained in equipment', '', '', 13, '', '9A', 0, 1, 'forbidden', 'A48; A99; A154; A164; A181; A185', NULL, 0, 'forbidden', '967', '5 kg', '967', '35 kg', '12FZ'),
  (11, 1, '3481', 'LITHIUM-IONEN-BATTERIEN IN AUSRÜSTUNGEN oder LITHIUM-IONEN-BATTERIEN, MIT AUSRÜSTUNGEN VERPACKT (einschliesslich Lithium-Ionen-Polymer-Batterien)', 'Lithium ion batteries packed with equipment', '', '', 13, '', '9A', 0, 1, 'forbidden', 'A88; A99; A154; A164; A181; A185', NULL, 0, 'forbidden', '966', '5 kg', '966', '35 kg', '12FZ');
INSERT INTO OBDALIO_REG_IATA_PACKINGINSTRUCTION (PACKINGINSTRUCTION_ID, PACKINGINSTRUCTION_NUMBER, PACKINGINSTRUCTION_GENERAL_REQUIREMENTS, PACKINGINSTRUCTION_COMPATIBILITY_REQUIREMENTS, PACKINGINSTRUCTION_CLOSURE_REQUIREMENTS, PACKINGINSTRUCTION_IS_SINGLE_PACKAGING_PERMITTED, TotalNetQuantityPerPackagePassengerAircraftText, TotalNetQuantityPerPackageCargoAircraftOnlyText) VALUES
  (1, '353', 1, 'Die Stoffe müssen mit ihren Verpackungen verträglich sein (5;0.1.3).', 'Die Verschlüsse müssen den Vorschriften von 5;0.1.4 entsprechen.', 0, '5 l', '5 l');
INSERT INTO OBDALIO_REG_INNERPACKAGETYPENAME_STRING (STRING_ID, STRING_EN, STRING_FR, STRING_DE) VALUES
  (1, 'Glass', 'Verre', 'Glas'),
  (2, 'Metal', 'Métal', 'Metall'),
  (3, 'Plastic', 'Plastique', 'Kunststoff');
INSERT INTO OBDALIO_REG_IATA_QUANTITYPERINNERPACKAGE_ITEM (ITEM_ID, ITEM_PACKINGINSTRUCTION_ID, NetQuantityPerInnerPackageText, ITEM_INNERPACKAGETYPENAME_STRING_ID) VALUES
  (1, 1, '1 l', 1),
  (2, 1, '1 l', 2),
  (3, 1, '1 l', 3);

-- Isopropanol, the article of the demo data (Demo.GetInnerPackingIsopropanol).
INSERT INTO OBDALIO_REG_ADR_DGLIST (DGLIST_ID, DGLIST_ACCEPTANCE, DGLIST_UN_NUMBER, DGLIST_PROPER_SHIPPING_NAME_DE, DGLIST_PROPER_SHIPPING_NAME_EN, DGLIST_ADDITIONAL_DESCRIPTION_DE, DGLIST_ADDITIONAL_DESCRIPTION_EN, DGLIST_CLASS_ID, DGLIST_PACKING_GROUP, DGLIST_LABELS, DGLIST_MARINE_POLLUTANT, DGLIST_EXCEPTEDQUANTITY_ID, DGLIST_LIMITED_QUANTITY, DGLIST_SPECIAL_PROVISIONS, DGLIST_REMOVED, DGLIST_PROPER_SHIPPING_NAME_FR, DGLIST_ADDITIONAL_DESCRIPTION_FR, DGLIST_PROPER_SHIPPING_NAME_IT, DGLIST_ADDITIONAL_DESCRIPTION_IT, DGLIST_PROPER_SHIPPING_NAME_CZ, DGLIST_ADDITIONAL_DESCRIPTION_CZ, DGLIST_HIGH_RISK, DGLIST_OBJECT, DGLIST_IS_TECHNICAL_NAME_REQUIRED, DGLIST_IS_NET_EXPLOSIVE_MASS_REQUIRED, DGLIST_CLASSIFICATIONCODE_CODE, DGLIST_TRANSPORT_CATEGORY, DGLIST_EXEMPTION_QUANTITY_MULTIPLIER, DGLIST_EXEMPTION_QUANTITY_UNIT_SYMBOL, DGLIST_TUNNEL_RESTRICTION_CODE, DGLIST_HAZARD_NUMBER) VALUES
  (13, 1, '1219', 'ISOPROPANOL (ISOPROPYLALKOHOL)', 'ISOPROPANOL (ISOPROPYL ALCOHOL)', '', '', 3, 'II', '3', 0, 3, '1 L', '601', NULL, 'ISOPROPANOL (ALCOOL ISOPROPYLIQUE)', '', NULL, NULL, NULL, NULL, 0, 0, 0, 0, 'F1', '2', 3, 'L', '(D/E)', '33');
INSERT INTO OBDALIO_REG_RID_DGLIST (DGLIST_ID, DGLIST_ACCEPTANCE, DGLIST_UN_NUMBER, DGLIST_PROPER_SHIPPING_NAME_DE, DGLIST_PROPER_SHIPPING_NAME_EN, DGLIST_ADDITIONAL_DESCRIPTION_DE, DGLIST_ADDITIONAL_DESCRIPTION_EN, DGLIST_CLASS_ID, DGLIST_PACKING_GROUP, DGLIST_LABELS, DGLIST_MARINE_POLLUTANT, DGLIST_EXCEPTEDQUANTITY_ID, DGLIST_LIMITED_QUANTITY, DGLIST_SPECIAL_PROVISIONS, DGLIST_REMOVED, DGLIST_PROPER_SHIPPING_NAME_FR, DGLIST_ADDITIONAL_DESCRIPTION_FR, DGLIST_CLASSIFICATIONCODE_CODE, DGLIST_HAZARD_NUMBER) VALUES
  (13, 1, '1219', 'ISOPROPANOL (ISOPROPYLALKOHOL)', 'ISOPROPANOL (ISOPROPYL ALCOHOL)', '', '', 3, 'II', '3', 0, 3, '1 L', '601', NULL, 'ISOPROPANOL (ALCOOL ISOPROPYLIQUE)', '', 'F1', '33');
INSERT INTO OBDALIO_REG_IMDG_DGLIST (DGLIST_ID, DGLIST_ACCEPTANCE, DGLIST_UN_NUMBER, DGLIST_PROPER_SHIPPING_NAME_DE, DGLIST_PROPER_SHIPPING_NAME_EN, DGLIST_ADDITIONAL_DESCRIPTION_DE, DGLIST_ADDITIONAL_DESCRIPTION_EN, DGLIST_CLASS_ID, DGLIST_PACKING_GROUP, DGLIST_LABELS, DGLIST_MARINE_POLLUTANT, DGLIST_EXCEPTEDQUANTITY_ID, DGLIST_LIMITED_QUANTITY, DGLIST_SPECIAL_PROVISIONS, DGLIST_REMOVED, DGLIST_EMS_CODE, DGLIST_STOWAGE_AND_HANDLING, DGLIST_SEGREGATION) VALUES
  (10, 1, '1219', 'ISOPROPANOL (ISOPROPYLALKOHOL)', 'ISOPROPANOL (ISOPROPYL ALCOHOL)', '', '', 3, 'II', '3', 0, 3, '1 L', '', NULL, 'F-E, S-D', 'Category B', '');
INSERT INTO OBDALIO_REG_IATA_DGLIST (DGLIST_ID, DGLIST_ACCEPTANCE, DGLIST_UN_NUMBER, DGLIST_PROPER_SHIPPING_NAME_DE, DGLIST_PROPER_SHIPPING_NAME_EN, DGLIST_ADDITIONAL_DESCRIPTION_DE, DGLIST_ADDITIONAL_DESCRIPTION_EN, DGLIST_CLASS_ID, DGLIST_PACKING_GROUP, DGLIST_LABELS, DGLIST_MARINE_POLLUTANT, DGLIST_EXCEPTEDQUANTITY_ID, DGLIST_LIMITED_QUANTITY, DGLIST_SPECIAL_PROVISIONS, DGLIST_REMOVED, DGLIST_TECHNICAL_NAME_IS_REQUIRED, DGLIST_LIMITED_QUANTITY_PACKING_INSTRUCTION, DGLIST_PACKING_INSTRUCTION, DGLIST_NET_QUANTITY, DGLIST_PACKING_INSTRUCTION_CAO, DGLIST_NET_QUANTITY_CAO, DGLIST_ERG_CODE) VALUES
  (12, 1, '1219', 'ISOPROPANOL (ISOPROPYLALKOHOL)', 'Isopropanol', '', '', 3, 'II', '3', 0, 3, '1 L', '', NULL, 0, 'Y341', '353', '5 L', '364', '60 L', '3L');

COMMIT;
