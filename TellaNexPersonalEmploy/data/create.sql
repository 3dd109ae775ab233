-- 採用管理システム テーブル作成スクリプト (PostgreSQL 15)
-- DataBaseB.CreateTable が1つのトランザクションで実行する。何度実行してもよい(IF NOT EXISTS)。
-- 列名は画面側の列名のまま引用符付きで作る(DataTable の列名が一致するように)。
-- 日付は yyyyMMdd、時刻は HHmm、年月は yyyyMM の文字列。番号・IDは numeric。
-- 初期データは起動時の StartupSystem(各クラスの Initialize)が入れる。

-- ==== master tables ====

-- 操作者マスタ (AccountPassword はソルトとハッシュ。mtOperatorB が作る)
CREATE TABLE IF NOT EXISTS "mtOperator" (
    "OperatorID"        numeric(9)   NOT NULL,
    "OperatorName"      varchar(40)  NOT NULL DEFAULT '',
    "AccountID"         varchar(20)  NOT NULL,
    "AccountPassword"   varchar(100) NOT NULL DEFAULT '',
    "Authority"         varchar(2)   NOT NULL DEFAULT '9',
    CONSTRAINT "pk_mtOperator" PRIMARY KEY ("OperatorID"),
    CONSTRAINT "uq_mtOperator_AccountID" UNIQUE ("AccountID")
);

-- 環境設定マスタ (1:会社名、20:お知らせ)
CREATE TABLE IF NOT EXISTS "mtEnvironment" (
    "EnvironmentID"     numeric(4)   NOT NULL,
    "EnvironmentName"   varchar(40)  NOT NULL DEFAULT '',
    "EnvironmentSet"    varchar(255),
    CONSTRAINT "pk_mtEnvironment" PRIMARY KEY ("EnvironmentID")
);

-- 受験票イメージマスタ
CREATE TABLE IF NOT EXISTS "mtForm" (
    "FormID"            numeric(9)   NOT NULL,
    "FormName"          varchar(40)  NOT NULL,
    "FormImage"         bytea,
    CONSTRAINT "pk_mtForm" PRIMARY KEY ("FormID")
);

-- 検査クラスマスタ (初期データ 1:適性検査 2:筆記試験 3:面接)
CREATE TABLE IF NOT EXISTS "mtTestClass" (
    "TestClassID"       numeric(9)   NOT NULL,
    "TestClassName"     varchar(40)  NOT NULL,
    CONSTRAINT "pk_mtTestClass" PRIMARY KEY ("TestClassID")
);

-- 基準マスタ (評価の基準。初期データ "1":5段階評価(A～E) "2":合否判定(合格/不合格))
CREATE TABLE IF NOT EXISTS "mtMarkStandard" (
    "MarkStandard"      varchar(10)  NOT NULL,
    "MarkStandardName"  varchar(40)  NOT NULL,
    CONSTRAINT "pk_mtMarkStandard" PRIMARY KEY ("MarkStandard")
);

-- 資格マスタ
CREATE TABLE IF NOT EXISTS "mtQualification" (
    "QualificationID"   numeric(9)   NOT NULL,
    "QualificationName" varchar(40)  NOT NULL,
    CONSTRAINT "pk_mtQualification" PRIMARY KEY ("QualificationID"),
    CONSTRAINT "uq_mtQualification_Name" UNIQUE ("QualificationName")
);

-- 郵便番号住所マスタ (ZipCode は7桁の数字。1つの郵便番号に複数行あり得る)
CREATE TABLE IF NOT EXISTS "mtAddress" (
    "ZipCode"           text         NOT NULL,
    "Address1"          text         NOT NULL DEFAULT '',
    "Address2"          text         NOT NULL DEFAULT '',
    "Address3"          text         NOT NULL DEFAULT ''
);
CREATE INDEX IF NOT EXISTS "ix_mtAddress_ZipCode" ON "mtAddress" ("ZipCode");

-- ==== entry tables ====

-- 会社説明会
CREATE TABLE IF NOT EXISTS "dtBriefing" (
    "BriefingID"        numeric(9)   NOT NULL,
    "BriefingName"      varchar(40)  NOT NULL,
    "BriefingDate"      varchar(8)   NOT NULL,
    "BriefingTime"      varchar(4),
    "BriefingSite"      varchar(40),
    "ZipCode"           varchar(8),
    "Prefecture"        varchar(8),
    "City"              varchar(60),
    "AddressNO"         varchar(60),
    "AddressOther"      varchar(60),
    CONSTRAINT "pk_dtBriefing" PRIMARY KEY ("BriefingID")
);

-- エントリー(応募者)。BriefingID = 0 は説明会未定
CREATE TABLE IF NOT EXISTS "dtApplicant" (
    "ApplicantNO"          numeric(10)  NOT NULL,
    "EntryClass"           integer      NOT NULL DEFAULT 0,
    "EntryDate"            varchar(8)   NOT NULL,
    "EntryOperatorID"      numeric(9),
    "FamilyName"           varchar(40)  NOT NULL DEFAULT '',
    "FirstName"            varchar(40)  NOT NULL DEFAULT '',
    "FamilyNameKana"       varchar(40),
    "FirstNameKana"        varchar(40),
    "Sex"                  integer      NOT NULL DEFAULT 0,
    "Birthday"             varchar(8),
    "Introducer"           varchar(40),
    "ZipCode"              varchar(8),
    "Prefecture"           varchar(8),
    "City"                 varchar(60),
    "AddressNO"            varchar(60),
    "AddressOther"         varchar(60),
    "Telephone"            varchar(15),
    "Portablephone"        varchar(15),
    "MailAddress"          varchar(60),
    "PortableMailAddress"  varchar(60),
    "SchoolName"           varchar(40),
    "GraduateClass"        integer      NOT NULL DEFAULT 0,
    "NewGraduateClass"     integer      NOT NULL DEFAULT 0,
    "SelfAdvertisement"    varchar(255),
    "RequestNotes"         varchar(255),
    "BriefingID"           numeric(9)   NOT NULL DEFAULT 0,
    CONSTRAINT "pk_dtApplicant" PRIMARY KEY ("ApplicantNO")
);
CREATE INDEX IF NOT EXISTS "ix_dtApplicant_BriefingID" ON "dtApplicant" ("BriefingID");

-- エントリー(応募者)の資格
CREATE TABLE IF NOT EXISTS "dtApplicantQualification" (
    "ApplicantNO"       numeric(10)  NOT NULL,
    "QualificationID"   numeric(9)   NOT NULL,
    "Timing"            varchar(6),
    CONSTRAINT "pk_dtApplicantQualification" PRIMARY KEY ("ApplicantNO", "QualificationID")
);

-- ==== exam tables ====

-- 受験者 (examinee). Dates yyyyMMdd, months yyyyMM, codes are the EnumDefine values.
CREATE TABLE IF NOT EXISTS "dtExaminee" (
    "ExamineeNO"          numeric(10,0) NOT NULL,
    "EntryClass"          integer       NOT NULL DEFAULT 0,
    "EntryDate"           varchar(8)    NOT NULL DEFAULT '',
    "EntryOperatorID"     numeric(10,0),
    "Introducer"          varchar(40),
    "FamilyName"          varchar(40)   NOT NULL DEFAULT '',
    "FirstName"           varchar(40)   NOT NULL DEFAULT '',
    "FamilyNameKana"      varchar(40),
    "FirstNameKana"       varchar(40),
    "Sex"                 integer       NOT NULL DEFAULT 0,
    "Birthday"            varchar(8)    NOT NULL DEFAULT '',
    "Portablephone"       varchar(15),
    "NoticeClass"         integer       NOT NULL DEFAULT 0,
    "MailAddress"         varchar(60),
    "PortableMailAddress" varchar(60),
    "DependentCount"      varchar(2),
    "MarriedCheck"        integer       NOT NULL DEFAULT 0,
    "DependentCheck"      integer       NOT NULL DEFAULT 0,
    "Ambition"            text,
    "Hobby"               text,
    "RequestDutyPlace"    text,
    "RequestOther"        text,
    "ImportantNotice"     text,
    "Photo"               bytea,
    "EmployCheck"         smallint      NOT NULL DEFAULT 0,
    CONSTRAINT "pk_dtExaminee" PRIMARY KEY ("ExamineeNO")
);

-- 受験者保有資格 (QualificationID refers to mtQualification)
CREATE TABLE IF NOT EXISTS "dtExamineeQualification" (
    "ExamineeNO"      numeric(10,0) NOT NULL,
    "QualificationID" numeric(10,0) NOT NULL,
    "Timing"          varchar(6),
    CONSTRAINT "pk_dtExamineeQualification" PRIMARY KEY ("ExamineeNO", "QualificationID"),
    CONSTRAINT "fk_dtExamineeQualification_dtExaminee" FOREIGN KEY ("ExamineeNO")
        REFERENCES "dtExaminee" ("ExamineeNO") ON DELETE CASCADE
);

-- 受験者住所 (AddressClass 1 = 現住所, 2 = 連絡先)
CREATE TABLE IF NOT EXISTS "dtExamineeAddress" (
    "ExamineeNO"   numeric(10,0) NOT NULL,
    "AddressClass" integer       NOT NULL,
    "ZipCode"      varchar(8),
    "Prefecture"   varchar(8),
    "City"         varchar(60),
    "AddressNO"    varchar(60),
    "AddressOther" varchar(60),
    "Telephone"    varchar(15),
    CONSTRAINT "pk_dtExamineeAddress" PRIMARY KEY ("ExamineeNO", "AddressClass"),
    CONSTRAINT "fk_dtExamineeAddress_dtExaminee" FOREIGN KEY ("ExamineeNO")
        REFERENCES "dtExaminee" ("ExamineeNO") ON DELETE CASCADE
);

-- 受験者学歴
CREATE TABLE IF NOT EXISTS "dtExamineeSchoolHistory" (
    "ExamineeNO"         numeric(10,0) NOT NULL,
    "SchoolHistoryID"    numeric(5,0)  NOT NULL,
    "SchoolName"         varchar(40),
    "Timing"             varchar(6),
    "SchoolHistoryClass" integer       NOT NULL DEFAULT 0,
    CONSTRAINT "pk_dtExamineeSchoolHistory" PRIMARY KEY ("ExamineeNO", "SchoolHistoryID"),
    CONSTRAINT "fk_dtExamineeSchoolHistory_dtExaminee" FOREIGN KEY ("ExamineeNO")
        REFERENCES "dtExaminee" ("ExamineeNO") ON DELETE CASCADE
);

-- 受験者職歴
CREATE TABLE IF NOT EXISTS "dtExamineeCompanyHistory" (
    "ExamineeNO"          numeric(10,0) NOT NULL,
    "CompanyHistoryID"    numeric(5,0)  NOT NULL,
    "CompanyName"         varchar(40),
    "Timing"              varchar(6),
    "CompanyHistoryClass" integer       NOT NULL DEFAULT 0,
    CONSTRAINT "pk_dtExamineeCompanyHistory" PRIMARY KEY ("ExamineeNO", "CompanyHistoryID"),
    CONSTRAINT "fk_dtExamineeCompanyHistory_dtExaminee" FOREIGN KEY ("ExamineeNO")
        REFERENCES "dtExaminee" ("ExamineeNO") ON DELETE CASCADE
);

-- 職務経歴
CREATE TABLE IF NOT EXISTS "dtDutyHistory" (
    "ExamineeNO"        numeric(10,0) NOT NULL,
    "DutyHistoryID"     numeric(10,0) NOT NULL,
    "DutyName"          varchar(40)   NOT NULL DEFAULT '',
    "DutyDetails"       varchar(255),
    "StartDate"         varchar(8),
    "EndDate"           varchar(8),
    "Period"            varchar(10),
    "CompanyName"       varchar(40),
    "SectionName"       varchar(40),
    "Results"           varchar(255),
    "SelfAdvertisement" varchar(255),
    CONSTRAINT "pk_dtDutyHistory" PRIMARY KEY ("ExamineeNO", "DutyHistoryID")
);

-- 検査マスタ (MarkStandard refers to mtMarkStandard, TestClassID to mtTestClass)
CREATE TABLE IF NOT EXISTS "mtTest" (
    "TestID"        numeric(10,0) NOT NULL,
    "TestName"      varchar(40)   NOT NULL,
    "TestShortName" varchar(10),
    "TestClassID"   numeric(9),
    "MarkStandard"  varchar(10),
    CONSTRAINT "pk_mtTest" PRIMARY KEY ("TestID")
);

-- 評価マスタ (評価の候補。Evaluation is stored as text in dtExamineeTest)
CREATE TABLE IF NOT EXISTS "mtMarkEvaluation" (
    "MarkStandard"     varchar(10)   NOT NULL,
    "MarkEvaluationID" numeric(10,0) NOT NULL,
    "Evaluation"       varchar(10)   NOT NULL,
    CONSTRAINT "pk_mtMarkEvaluation" PRIMARY KEY ("MarkStandard", "MarkEvaluationID")
);

-- 採用試験
CREATE TABLE IF NOT EXISTS "dtEmployTest" (
    "EmployTestID"   numeric(10,0) NOT NULL,
    "EmployTestName" varchar(40)   NOT NULL,
    "EmployTestDate" varchar(8)    NOT NULL,
    "EmployTestTime" varchar(4),
    "EmployTestSite" varchar(40),
    "ZipCode"        varchar(8),
    "Prefecture"     varchar(8),
    "City"           varchar(60),
    "AddressNO"      varchar(60),
    "AddressOther"   varchar(60),
    "Transportation" varchar(255),
    "Map"            bytea,
    CONSTRAINT "pk_dtEmployTest" PRIMARY KEY ("EmployTestID")
);

-- 実施試験 (tests of an exam)
CREATE TABLE IF NOT EXISTS "dtEnforcementTest" (
    "EmployTestID" numeric(10,0) NOT NULL,
    "TestID"       numeric(10,0) NOT NULL,
    CONSTRAINT "pk_dtEnforcementTest" PRIMARY KEY ("EmployTestID", "TestID"),
    CONSTRAINT "fk_dtEnforcementTest_dtEmployTest" FOREIGN KEY ("EmployTestID")
        REFERENCES "dtEmployTest" ("EmployTestID") ON DELETE CASCADE
);

-- 受験者試験 (one examinee on one test of one exam, with the results)
CREATE TABLE IF NOT EXISTS "dtExamineeTest" (
    "ExamineeNO"   numeric(10,0) NOT NULL,
    "EmployTestID" numeric(10,0) NOT NULL,
    "TestID"       numeric(10,0) NOT NULL,
    "Score"        numeric(4,0),
    "Evaluation"   varchar(10),
    "AttendCheck"  smallint      NOT NULL DEFAULT 0,
    "LateCheck"    smallint      NOT NULL DEFAULT 0,
    "OutCheck"     smallint      NOT NULL DEFAULT 0,
    "PassCheck"    smallint      NOT NULL DEFAULT 0,
    CONSTRAINT "pk_dtExamineeTest" PRIMARY KEY ("ExamineeNO", "EmployTestID", "TestID")
);
