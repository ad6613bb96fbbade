-- Schema of codes..concepts, the SNOMED concepts that GetSnomed searches.
create table codes..concepts (
    conceptid bigint not null primary key,
    fullyspecifiedname nvarchar(255) not null
);
