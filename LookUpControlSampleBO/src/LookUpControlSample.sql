-- Schema and sample data of the look-up control sample. Customer keys are single digits, since
-- the look-up box takes one character. Some names share their first letters, so that a
-- "begins with" search finds some customers and not others.
create table Customers (
    cust_pk integer primary key,
    cust_FirstName varchar(50),
    cust_LastName varchar(50)
);

create table Orders (
    or_pk integer primary key,
    or_cust_pk integer references Customers (cust_pk)
);

insert into Customers (cust_pk, cust_FirstName, cust_LastName) values
    (1, 'John', 'Smith'),
    (2, 'Mary', 'Smithers'),
    (3, 'Robert', 'Jones'),
    (4, 'Maria', 'Johnson'),
    (5, 'Peter', 'Smart'),
    (6, 'Anne', 'Brown');

insert into Orders (or_pk, or_cust_pk) values
    (1001, 1),
    (1002, 2),
    (1003, 4),
    (1004, 5);
