-- Stand-in for what the hospital system's registration, admission and master screens keep:
-- sample doctors, surgeries, anaesthesia types, wards, patients and admissions. Not production data.

INSERT INTO doctor VALUES
    ('D001', 'Dr. Anil Kumar'), ('D002', 'Dr. Beena Thomas'), ('D003', 'Dr. Charles Mathew'),
    ('D004', 'Dr. Divya Menon'), ('D005', 'Dr. Eapen George'), ('D006', 'Dr. Fathima Rahman'),
    ('D007', 'Dr. Gopal Nair'), ('D008', 'Dr. Hari Prasad');

INSERT INTO surgery_type VALUES ('ST01', 'General Surgery'), ('ST02', 'Orthopaedic Surgery'), ('ST03', 'Paediatric Surgery');

INSERT INTO surgery VALUES
    ('SU011', 'Appendectomy', 'ST01'), ('SU012', 'Hernia Repair', 'ST01'), ('SU013', 'Cholecystectomy', 'ST01'),
    ('SU021', 'Knee Replacement', 'ST02'), ('SU022', 'Hip Replacement', 'ST02'), ('SU023', 'Fracture Fixation', 'ST02'),
    ('SU031', 'Pyloromyotomy', 'ST03'), ('SU032', 'Inguinal Herniotomy', 'ST03');

INSERT INTO anaesthesia_type VALUES ('AT01', 'General Anaesthesia'), ('AT02', 'Spinal Anaesthesia'), ('AT03', 'Local Anaesthesia');

INSERT INTO nursing_station VALUES ('NS01', 'Surgical Ward'), ('NS02', 'Paediatric Ward');

INSERT INTO room VALUES
    ('R101', 'Private', 'Room 101', 'NS01'), ('R102', 'General Ward', NULL, 'NS01'), ('R201', 'Semi Private', 'Room 201', 'NS02');

INSERT INTO bed VALUES ('B101-1', 'R101'), ('B102-1', 'R102'), ('B102-2', 'R102'), ('B201-1', 'R201');

INSERT INTO patient VALUES
    ('PT1001', 'Mr.', 'JOHN SAMUEL', 'M', current_date - interval '45 years 2 months 10 days'),
    ('PT1002', 'Mrs.', 'MARY JOSEPH', 'F', current_date - interval '38 years 5 months'),
    ('PT1003', 'Baby', 'ANNA VARGHESE', 'F', current_date - interval '4 months 12 days');

INSERT INTO admission VALUES
    ('IP5001', 'PT1001', now() - interval '2 days', 'D001', 'B101-1', 'Acute appendicitis', 'Admitted'),
    ('IP5002', 'PT1003', now() - interval '1 day', 'D006', 'B201-1', 'Pyloric stenosis', 'Admitted'),
    ('IP5003', 'PT1002', now() - interval '20 days', 'D002', 'B102-1', 'Gall stones', 'Discharged');
