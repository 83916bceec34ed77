-- The program's local database (VisRate_GISMo.mdb under ApplicationData\VisRate), as SQLite DDL
-- for the Jet stand-in in stubs/OleDb. Distress values and mileposts are double so that "/"
-- divides as real numbers, flags are bit (never null, False by default), dates are datetime.

create table roads (
    RoadNumber int,
    RoadName varchar(255),
    BMP double,
    EMP double,
    IsRated bit not null default 0
);

create table referencepoints (
    ReferencePointNodeID int,
    RoadNumber int,
    Milepost double,
    RoadName varchar(255),
    DirectionAhead varchar(2),
    DirectionBack varchar(2)
);

create table lastpsc (
    RoadNumber int,
    FromMilepost double,
    ToMilepost double,
    RatingDate datetime,
    Lane varchar(255),
    PSC int,
    RigidRatingFlag bit not null default 0
);

create table surfacecondition (
    RatingID int primary key,
    RoadNumber int,
    RoadName varchar(255),
    DateRated datetime,
    BMP double,
    EMP double,
    Lane varchar(255),
    Comments varchar(255),
    Rater varchar(50),
    PSC int,
    RigidRatingFlag bit not null default 0,
    t1 double, t2 double, t3 double,
    l1 double, l2 double, l3 double,
    a1 double, a2 double, a3 double,
    p1 double, p2 double, p3 double,
    rv1 varchar(10), rv2 varchar(10), rv3 varchar(10),
    f1 varchar(10), f2 varchar(10), f3 varchar(10),
    cw1 double, cw2 double, cw3 double,
    sh1 double, sh2 double, sh3 double,
    ec1 double, ec2 double, ec3 double,
    cs1 double, cs2 double, cs3 double,
    bc1 double, bc2 double, bc3 double,
    r1 double, r2 double, r3 double,
    pc1 double, pc2 double, pc3 double,
    jc1 double, jc2 double, jc3 double,
    pb1 double, pb2 double, pb3 double,
    fs1 double, fs2 double, fs3 double,
    cp1 double, cp2 double, cp3 double,
    rrv1 double, rrv2 double, rrv3 double,
    bu double,
    w varchar(10),
    synchFinished bit not null default 0,
    synchError varchar(255)
);

-- One row (PropID 1). The hot keys hold Keys values as bytes: D1..D9, D0, OemMinus, Oemplus.
create table properties (
    PropID int primary key,
    Rater varchar(50),
    SegmentLength double,
    LanesRated int,
    DistressLength int,
    NumberCracks int,
    AutoFill bit not null default 0,
    CoreOnly bit not null default 0,
    AdminID int,
    SerialPort varchar(50),
    UseDMI bit not null default 0,
    UseVoice bit not null default 0,
    T1Key tinyint, T2Key tinyint, T3Key tinyint,
    L1Key tinyint, L2Key tinyint, L3Key tinyint,
    A1Key tinyint, A2Key tinyint, A3Key tinyint,
    P1Key tinyint, P2Key tinyint, P3Key tinyint,
    UploadKey varchar(50),
    UploadStarted bit not null default 0
);

insert into properties (PropID, Rater, SegmentLength, LanesRated, DistressLength, NumberCracks, AutoFill, CoreOnly, AdminID, SerialPort, UseDMI, UseVoice,
    T1Key, T2Key, T3Key, L1Key, L2Key, L3Key, A1Key, A2Key, A3Key, P1Key, P2Key, P3Key)
values (1, '', 0.1, 0, 100, 1, 1, 0, null, '', 0, 0,
    49, 50, 51, 52, 53, 54, 55, 56, 57, 48, 189, 187);

-- Lane codes beginning with A, C or O are rated in one direction; the others have a second one.
create table lanetype (
    LaneTypeID int primary key,
    lanecode varchar(2),
    description varchar(50),
    sortorder int
);

insert into lanetype (LaneTypeID, lanecode, description, sortorder) values
    (1, 'AL', 'All lanes', 1),
    (2, 'CL', 'Center lane', 2),
    (3, 'OW', 'One way', 3),
    (4, 'NB', 'Northbound', 4),
    (5, 'SB', 'Southbound', 5),
    (6, 'EB', 'Eastbound', 6),
    (7, 'WB', 'Westbound', 7);
