-- The pending SMS: the phone number first, the text second (SELECT * and Sending_SMS rely on it).
CREATE TABLE SMS (
    Phone VARCHAR(20) NOT NULL,
    Pesan VARCHAR(160) NOT NULL
);
