-- Sample master data for a new database: doctors and patients belong to other modules of the
-- hospital system, so the start command loads a few of each.
insert into hmconsultants (consid, consname) values
    (1, 'DR. AHMED KHAN'),
    (2, 'DR. SARA MALIK'),
    (3, 'DR. JOHN SMITH');

insert into hmpatients (mrno, patientname, cell, phone, iscancel) values
    (1001, 'ALI RAZA', '03001234567', '0421234567', 0),
    (1002, 'FATIMA NOOR', '03111234567', '0427654321', 0),
    (1003, 'MARIA GOMES', '03221234567', null, 0),
    (1004, 'USMAN TARIQ', '03331234567', '0425550000', 0);
