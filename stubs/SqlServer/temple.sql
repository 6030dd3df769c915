-- The database "temple" of the Arathi program, which src/class_Ararhi.vb reads through
-- elnemexConnect: another program's database, so only its schema, without rows. The SQL Server
-- stand-in runs it, batch by batch (GO lines), into the database temple.
create table offeringdetails (
    id int,
    t_id int,
    poojaid int,
    starid int,
    quantity decimal(18,2),
    n_times int
)
GO
create table t_header (
    t_id int,
    t_date date,
    t_status int,
    t_type int,
    p_id int,
    ent_name nvarchar(200)
)
GO
create table receiptmaster (
    t_id int,
    rptno int
)
GO
create table offering_master (
    of_id int,
    code int,
    vazhipadu_name nvarchar(200),
    devcode int
)
GO
create table devatha (
    code int,
    name nvarchar(100)
)
GO
create table star_master (
    id int,
    s_name nvarchar(50)
)
GO
create table pooja_details (
    of_detail_id int,
    status int,
    date date
)
GO
create table offering_rates (
    id int,
    amount decimal(18,2)
)
GO
create table t_dtls (
    t_id int,
    a_code varchar(10),
    amt decimal(18,2),
    dr int
)
GO
create table acc_heads (
    acc_code varchar(10),
    acc_name nvarchar(200),
    acc_type int
)
GO
create table donation_types (
    don_id int
)
GO
