-- The appointments module's tables. PostgreSQL stands in for SQL Server here: it folds the
-- forms' mixed-case table names to lower case and runs their SQL as written.

-- Stands in for SQL Server's built-in two-argument isnull(value, replacement).
create or replace function isnull(anyelement, anyelement) returns anyelement
    language sql immutable as 'select coalesce($1, $2)';

-- Doctors and patients are kept by other modules of the hospital system.
create table if not exists hmconsultants (
    consid int primary key,
    consname varchar(100)
);

create table if not exists hmpatients (
    mrno bigint primary key,
    patientname varchar(100),
    cell varchar(30),
    phone varchar(30),
    iscancel int
);

create table if not exists hmapp (
    appid int primary key,
    bdate date,
    patientname varchar(100),
    mrno bigint,
    consid int,
    drname varchar(100),
    phone varchar(30),
    cell varchar(30),
    fuori varchar(10),
    remarks varchar(500),
    reminder varchar(50),
    userid varchar(50),
    appdate date,
    apptime varchar(8),
    napptimehr int,
    napptimemn int,
    napptimeampm varchar(2),
    apptimen int,
    iscancel int
);
