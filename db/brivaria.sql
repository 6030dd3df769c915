-- Brivaria's database: the schema the program reads and writes, and the rows it needs to start.
-- SQL Server DDL in the subset MariaDB also reads, in batches separated by GO lines. The SQL Server
-- stand-in (stubs/SqlServer) runs it into both brivaria and brivaria_bak, which the program keeps
-- identical. Keys are made by the program (max()+1, uid & sequence): no IDENTITY. The defaults are
-- those the program's INSERTs leave to the table. Column order matters where the program inserts
-- without a column list or reads select * over joins.
create table t_master (
    t_id bigint,
    cmt_id varchar(10),
    t_type int,
    u_id int,
    t_date date,
    t_status int,
    description nvarchar(500)
)
GO
create table t_details (
    id int,
    t_id bigint,
    a_code varchar(10),
    sub_code varchar(20),
    debit int,
    amount decimal(18,2)
)
GO
create table receipt_no (
    t_id bigint,
    rpt_no int,
    r_type varchar(10),
    pay_mode int,
    pay_ref nvarchar(100),
    encashed_id bigint,
    prnt_no int
)
GO
create table voucher_details (
    t_id bigint,
    payee_name nvarchar(200),
    voucher_no int,
    voucher_yr varchar(10),
    pay_mode int,
    pay_ref nvarchar(100),
    bank_id int
)
GO
create table cheque_issued (
    t_id bigint,
    bank_id int,
    cheque_no bigint
)
GO
create table trans_edit_ref (
    old_tid bigint,
    new_tid bigint
)
GO
create table t_master_update_log (
    t_id bigint,
    uid int,
    action int,
    log_time datetime
)
GO
create table altered_rpts (
    t_id bigint,
    reason nvarchar(500)
)
GO
create table other_income_details (
    t_id bigint,
    payee nvarchar(200)
)
GO
create table closing_balances (
    t_id bigint,
    acc_code varchar(10),
    sub_code varchar(20),
    amount decimal(18,2),
    closing_date date
)
GO
create table fund_transfer (
    t_id bigint,
    to_cmt varchar(10)
)
GO
create table loan (
    t_id bigint,
    ent_id int,
    trans_type int
)
GO
create table repayment_trans (
    t_id bigint,
    bill_id bigint,
    amount decimal(18,2)
)
GO
create table bank_fd (
    t_id bigint,
    bank_id int,
    ac_no varchar(50),
    amt decimal(18,2),
    months int,
    maturity date,
    encashed_id bigint,
    renewal_id bigint,
    interest decimal(9,2),
    interest_id bigint default 0
)
GO
create table purchase_master (
    t_id bigint,
    invoice_no nvarchar(50),
    ent_id int,
    ent_name nvarchar(200),
    pay_mode int,
    pay_ref nvarchar(100)
)
GO
create table dm (
    dm_id bigint,
    cmt_id varchar(10),
    ent_id int,
    dm_type int,
    dm_status int,
    dm_date date
)
GO
create table dm_update_log (
    dm_id bigint,
    uid int,
    action int,
    log_time datetime
)
GO
create table entities (
    dm_id bigint,
    ent_id int,
    ent_name nvarchar(200),
    mob varchar(20),
    address nvarchar(500),
    status int,
    dist_id int,
    post nvarchar(100),
    pin varchar(10),
    e_mail varchar(100)
)
GO
create table entity_ent_type (
    dm_id bigint,
    ent_id int,
    ent_type int
)
GO
create table entity_types (
    entity_types_id int,
    type_name nvarchar(50)
)
GO
create table entities_deleted (
    dm_id bigint,
    ent_id int
)
GO
create table usertable (
    dm_id bigint,
    user_id int,
    entities_id int,
    user_name nvarchar(100),
    password nvarchar(100),
    is_live int default 1
)
GO
create table committee (
    id varchar(10),
    cmt_name nvarchar(100),
    is_live int
)
GO
create table committee_user (
    dm_id bigint,
    cmt_id varchar(10),
    uid int
)
GO
create table main_menu (
    id int,
    main_menu nvarchar(100)
)
GO
create table sub_menu (
    mnu_id int,
    mnu_name nvarchar(100),
    main_id int
)
GO
create table user_menu (
    dm_id bigint,
    user_id int,
    mnu_id int,
    is_live int,
    cmt_id varchar(10)
)
GO
create table system_dat (
    acc_start_month date,
    fin_year_start date,
    temple_id int
)
GO
create table states (
    dist_id int,
    dist_name nvarchar(100),
    state_name nvarchar(100)
)
GO
create table mal_month (
    id int,
    month nvarchar(50)
)
GO
create table star_master (
    id int,
    s_name nvarchar(50)
)
GO
create table measuring_unit (
    unit_id int,
    unit nvarchar(20),
    is_live int
)
GO
create table denominations (
    id int,
    display nvarchar(20),
    value int,
    is_live int
)
GO
create table metals (
    id int,
    metal nvarchar(50)
)
GO
create table hundika (
    id int,
    hundi_name nvarchar(100),
    is_live int
)
GO
create table work_type (
    type_id int,
    type nvarchar(50)
)
GO
create table donation_purpose (
    id int,
    item nvarchar(200)
)
GO
create table offering_groups (
    group_id int,
    group_name nvarchar(100)
)
GO
create table commission‌_category (
    category_id int,
    category_name nvarchar(50)
)
GO
create table new_cal (
    s_id int,
    e_date datetime
)
GO
create table newcal_new (
    e_date date,
    day_id int
)
GO
create table sun_rise (
    rise datetime
)
GO
create table sub_acc (
    id int,
    sub_acc_name nvarchar(100),
    unit nvarchar(20)
)
GO
create table coa (
    parent_code int,
    main_code int,
    main_name nvarchar(100),
    acc_code varchar(10),
    acc_name nvarchar(200),
    is_subacc int
)
GO
create table coa_main (
    parent_code int,
    main_code int,
    main_name nvarchar(100)
)
GO
create table assets (
    id int,
    main_code int,
    asset_name nvarchar(200),
    unit nvarchar(20),
    acc_code varchar(10)
)
GO
create table asset_register (
    t_id bigint,
    asset_id int,
    acc_code varchar(10),
    asset_code varchar(10),
    aquired_mod varchar(50),
    item nvarchar(200),
    unit nvarchar(20),
    qty decimal(18,3),
    value decimal(18,2),
    capitalised_id bigint,
    dr int,
    aquired_id bigint,
    removal_id bigint
)
GO
create table work_reg (
    dm_id bigint,
    asset_acc_code varchar(10),
    wip_acc_code varchar(10),
    asset_id int,
    work_id int,
    work_name nvarchar(200),
    work_type int,
    contractor int,
    amt decimal(18,2)
)
GO
create table devatha (
    dev_id int,
    dev_name nvarchar(100),
    dev_shortname nvarchar(50)
)
GO
create table offerings (
    dm_id bigint,
    offering_id int,
    offering_code int,
    offering_name nvarchar(200),
    devatha_id int,
    rate decimal(18,2),
    rate_effect_date date,
    prasadam_counter int,
    is_live int,
    offering_name_en nvarchar(200),
    group_id int
)
GO
create table commission_rates (
    dm_id bigint,
    offering_id int,
    cat_id int,
    commission decimal(18,2)
)
GO
create table off_booking (
    id int,
    t_id bigint,
    devotee nvarchar(200),
    star_id int,
    dev_code int,
    off_id int,
    qty decimal(18,2),
    off_date date,
    sl int
)
GO
create table off_booking_edit (
    id int,
    t_id bigint,
    devotee nvarchar(200),
    star_id int,
    dev_code int,
    off_id int,
    qty decimal(18,2),
    off_date date,
    sl int,
    edited_by int,
    edit_date date
)
GO
create table offering_templates (
    t_id bigint,
    mob bigint,
    temp_name nvarchar(100)
)
GO
create table package_master (
    dm_id bigint,
    pack_id int,
    pack_name nvarchar(200),
    pack_rate decimal(18,2),
    is_live int
)
GO
create table package_details (
    dm_id bigint,
    pack_id int,
    off_code int,
    dev_code int
)
GO
create table pack_booking (
    t_id bigint,
    pack_id int,
    month_id int,
    mob varchar(20),
    devotee_name nvarchar(200),
    address nvarchar(500)
)
GO
create table offering_materials (
    dm_id bigint,
    item_id int,
    item_name nvarchar(200),
    min_qty decimal(18,3),
    max_qty decimal(18,3),
    reo_qty decimal(18,3),
    unit nvarchar(20),
    is_live int default 1
)
GO
create table off_mat (
    dm_id bigint,
    off_id int,
    mat_id int,
    qty decimal(18,3),
    id int
)
GO
create table stock_trans (
    t_id bigint,
    item_id int,
    t_type int,
    qty decimal(18,3),
    acc_code varchar(10),
    amt decimal(18,2)
)
GO
create table stock_issue_control (
    t_id bigint,
    issue_date date
)
GO
create table donations (
    t_id bigint,
    ent_name nvarchar(200),
    mode varchar(5),
    ent_id int default 0
)
GO
create table hundika_collection (
    t_id bigint,
    hundi_id int,
    deno_id int,
    cnt int
)
GO
create table external_hundika (
    dm_id bigint,
    hundi_id int,
    ent_id int,
    year_id int,
    hundi_num int,
    hundi_code varchar(20),
    rpt_t_id bigint,
    booked_t_id bigint
)
GO
create table external_hundika_collection (
    t_id bigint,
    hundi_id int,
    deno_id int,
    cnt decimal(18,3)
)
GO
create table assets_from_hundika (
    t_id bigint,
    hundi_id int,
    metal_id int,
    maincode varchar(10),
    unit varchar(10),
    qty decimal(18,3),
    booked_id bigint
)
GO
create table temp_receipt (
    t_id bigint,
    rpt_no int,
    org_rpt_t_id bigint
)
GO
create table receipt_book_reg (
    dm_id bigint,
    batch_id int,
    book_no int,
    rpt_start int,
    rpt_count int,
    rpt_used int,
    status int,
    book_no_end int,
    rpt_end int
)
GO
create table receipt_book_issue_reg (
    dm_id bigint,
    book_id bigint,
    ent_id int,
    rpt_from int,
    rpt_count int,
    issued_count int,
    status int
)
GO
create table receipt_collection_reg (
    book_id bigint,
    rpt_no int,
    collected_by int default 0,
    payee nvarchar(200),
    amount decimal(18,2) default 0,
    status int default 1,
    booked_id bigint default 0,
    purpose nvarchar(200) default '',
    book_issued_id bigint default 0
)
GO
create table coupon_reg (
    dm_id bigint,
    batch_id int,
    book_no int,
    coupon_start int,
    coupon_count int,
    coupon_used int,
    coupon_value decimal(18,2),
    status int
)
GO
create table coupon_book_issue_reg (
    dm_id bigint,
    book_id bigint,
    ent_id int,
    coupon_from int,
    coupon_count int,
    issued_count int,
    status int
)
GO
create table coupon_collection_reg (
    book_id bigint,
    coupon_no int,
    status int default 1,
    booked_id bigint default 0
)
GO
create table members (
    dm_id bigint,
    ent_id int,
    memb_id int,
    surname nvarchar(100),
    father_name nvarchar(100),
    house_no nvarchar(50),
    age int,
    witness nvarchar(100),
    membership_type varchar(5)
)
GO
create table subscription (
    t_id bigint,
    ent_id int,
    sub_id int,
    up_to date
)
GO
create table subscription_master (
    dm_id bigint,
    subscription_code int,
    start_date date,
    frequency varchar(5),
    amount decimal(18,2),
    status int,
    id int,
    sm_id bigint
)
GO
-- ---------------------------------------------------------------------------
-- Views (their bodies are not in the program; these give the columns it reads)
-- ---------------------------------------------------------------------------
-- Live entities: the current version (status 1) of each entity whose dm row is live.
create view vw_entities as
select e.ent_id, e.ent_name, e.mob, e.address, e.dist_id, e.post, e.pin, e.e_mail
from entities e inner join dm d on d.dm_id = e.dm_id
where d.dm_status = 11 and e.status = 1
GO
-- Every entity ever saved, under the name of its last version (live, status 1, or deleted, 91;
-- an edit leaves the older versions at 21), so ledgers still name past parties.
create view vw_ent_names as
select e.ent_id, e.ent_name
from entities e
where e.status <> 21
GO
-- Live committee allocations with the user's live row and name.
create view vw_user as
select cu.dm_id, cu.uid, cu.cmt_id, ut.entities_id as ent_id, n.ent_name
from committee_user cu
inner join dm dc on dc.dm_id = cu.dm_id
inner join usertable ut on ut.user_id = cu.uid
inner join dm du on du.dm_id = ut.dm_id
inner join vw_ent_names n on n.ent_id = ut.entities_id
where dc.dm_status = 11 and du.dm_status = 11
GO
-- Receipt-book leaves booked by a live transaction.
create view vw_receipt_collection as
select tm.cmt_id, tm.t_id, tm.t_date, rc.book_id, rb.book_no, rc.rpt_no, rc.collected_by, rc.payee, rc.amount, rc.purpose
from receipt_collection_reg rc
inner join t_master tm on tm.t_id = rc.booked_id
inner join receipt_book_reg rb on rb.dm_id = rc.book_id
where tm.t_status = 11
GO
-- ---------------------------------------------------------------------------
-- Rows the program needs to start
-- ---------------------------------------------------------------------------
-- Account start date, financial-year start and the temple the program runs as
-- (2: committees, packages and the laser receipt).
insert into system_dat (acc_start_month, fin_year_start, temple_id) values ('2026-04-01', '2026-04-01', 2)
GO
insert into committee (id, cmt_name, is_live) values ('C1', 'Temple', 1), ('C2', 'Festival', 1)
GO
-- The super user 10001 (class_menu.GetUserMenu gives it every menu). dm rows are numbered
-- uid & n as class_dm.GetNextDmId numbers them, so the next one it makes is 100015.
-- User name and password are both 'admin', stored as class_user.SaveUser stores them:
-- 'N' & Trim(UTF8.GetString(MD5(UTF8 bytes))) as Mono decodes it. That text holds U+FFFD and
-- the control characters U+000E and U+001F, which stand in the literal as they are.
insert into dm (dm_id, cmt_id, ent_id, dm_type, dm_status, dm_date) values
(100011, 'C1', 10001, 10001, 11, '2026-04-01'),
(100012, 'C1', 10001, 10004, 11, '2026-04-01'),
(100013, 'C1', 10001, 10014, 11, '2026-04-01'),
(100014, 'C2', 10001, 10014, 11, '2026-04-01')
GO
insert into entities (dm_id, ent_id, ent_name, mob, address, status, dist_id, post, pin, e_mail)
values (100011, 10001, N'Administrator', '', '', 1, 308, '', '', '')
GO
insert into entity_ent_type (dm_id, ent_id, ent_type) values (100011, 10001, 1)
GO
insert into usertable (dm_id, user_id, entities_id, user_name, password) values (100012, 10001, 10001, 'N!#/)zW��C�JJ��', 'N!#/)zW��C�JJ��')
GO
insert into committee_user (dm_id, cmt_id, uid) values (100013, 'C1', 10001), (100014, 'C2', 10001)
GO
-- Menus: sub_menu.mnu_id is the N of the button mnu_N (9, 12 and 14 are buttons of the Report hub).
insert into main_menu (id, main_menu) values
(1, N'Counter'), (2, N'Masters'), (3, N'Accounts'), (4, N'Stock'), (5, N'Assets'), (6, N'Reports'), (7, N'Admin')
GO
insert into sub_menu (mnu_id, mnu_name, main_id) values
(1, N'Offerings', 1),
(2, N'Donation', 1),
(3, N'Other income', 1),
(4, N'Hundika', 1),
(5, N'Hundi allot', 1),
(6, N'Hundi receipt', 1),
(7, N'Hundi count', 1),
(8, N'Asset donation', 1),
(30, N'Receipt books', 1),
(31, N'Receipt collection', 1),
(32, N'Coupons', 1),
(33, N'Coupon collection', 1),
(34, N'Members', 1),
(21, N'Entity', 2),
(22, N'Offering master', 2),
(23, N'Packages', 2),
(24, N'Chart of accounts', 2),
(25, N'Asset master', 2),
(26, N'Stock items', 2),
(27, N'Subscription', 2),
(28, N'Works', 2),
(29, N'Opening balance', 2),
(35, N'Bank remittance', 3),
(36, N'Bank withdrawal', 3),
(37, N'Bill payment', 3),
(38, N'Fund transfer', 3),
(48, N'Loan', 3),
(39, N'Opening stock', 4),
(40, N'Purchase', 4),
(41, N'Stock issue', 4),
(20, N'Stock register', 4),
(42, N'Asset purchase', 5),
(43, N'Asset sale', 5),
(10, N'Reports', 6),
(9, N'Offerings report', 6),
(12, N'Collection report', 6),
(14, N'Cash book', 6),
(11, N'Daily offerings', 6),
(13, N'Ledger', 6),
(15, N'Annual accounts', 6),
(16, N'Hundi report', 6),
(17, N'Receipt report', 6),
(18, N'FD register', 6),
(19, N'Commission', 6),
(44, N'Users', 7),
(45, N'Error correction', 7)
GO
-- Lookup tables no screen fills. Ids start at 1 where the screens put a placeholder under key 0.
-- Entity types: those of global1.Ent_type, 9 contractors (works_creation), 10 members (member),
-- 4 global1.entities.Entity_Customer (coupon_reg), 11 entity_type.dm_holder (Hundika_allot).
insert into entity_types (entity_types_id, type_name) values
(1, N'Employees'), (2, N'Bank'), (3, N'PAYEE'), (4, N'Customers'), (5, N'Committee'), (6, N'Devotees'),
(7, N'Supplier'), (8, N'Receipt book holders'), (9, N'Contractor'), (10, N'Members'), (11, N'Hundi holders')
GO
-- No row 0: offering_edit lists the stars after its own key 0.
insert into star_master (id, s_name) values
(1, N'Aswathi'),
(2, N'Bharani'),
(3, N'Karthika'),
(4, N'Rohini'),
(5, N'Makayiram'),
(6, N'Thiruvathira'),
(7, N'Punartham'),
(8, N'Pooyam'),
(9, N'Ayilyam'),
(10, N'Makam'),
(11, N'Pooram'),
(12, N'Uthram'),
(13, N'Atham'),
(14, N'Chithira'),
(15, N'Chothi'),
(16, N'Vishakham'),
(17, N'Anizham'),
(18, N'Thrikketta'),
(19, N'Moolam'),
(20, N'Pooradam'),
(21, N'Uthradam'),
(22, N'Thiruvonam'),
(23, N'Avittam'),
(24, N'Chathayam'),
(25, N'Pooruruttathi'),
(26, N'Uthrattathi'),
(27, N'Revathi')
GO
insert into mal_month (id, month) values
(1, N'Chingam'),
(2, N'Kanni'),
(3, N'Thulam'),
(4, N'Vrischikam'),
(5, N'Dhanu'),
(6, N'Makaram'),
(7, N'Kumbham'),
(8, N'Meenam'),
(9, N'Medam'),
(10, N'Edavam'),
(11, N'Mithunam'),
(12, N'Karkidakam')
GO
-- Kerala's districts; 308 (Thrissur) is the district the entity screens preset.
insert into states (dist_id, dist_name, state_name) values
(301, N'Thiruvananthapuram', N'Kerala'),
(302, N'Kollam', N'Kerala'),
(303, N'Pathanamthitta', N'Kerala'),
(304, N'Alappuzha', N'Kerala'),
(305, N'Kottayam', N'Kerala'),
(306, N'Idukki', N'Kerala'),
(307, N'Ernakulam', N'Kerala'),
(308, N'Thrissur', N'Kerala'),
(309, N'Palakkad', N'Kerala'),
(310, N'Malappuram', N'Kerala'),
(311, N'Kozhikode', N'Kerala'),
(312, N'Wayanad', N'Kerala'),
(313, N'Kannur', N'Kerala'),
(314, N'Kasaragod', N'Kerala'),
(331, N'Chennai', N'Tamil Nadu'), (332, N'Coimbatore', N'Tamil Nadu'), (341, N'Bengaluru', N'Karnataka'), (342, N'Mangaluru', N'Karnataka')
GO
insert into measuring_unit (unit_id, unit, is_live) values
(1, N'Nos', 1), (2, N'Kg', 1), (3, N'gm', 1), (4, N'Litre', 1), (5, N'Packet', 1)
GO
-- value is in 1/100 rupee; the negative ids are the metals counted by weight (grams) from hundis.
insert into denominations (id, display, value, is_live) values
(1, N'₹1', 100, 1),
(2, N'₹2', 200, 1),
(3, N'₹5', 500, 1),
(4, N'₹10', 1000, 1),
(5, N'₹20', 2000, 1),
(6, N'₹50', 5000, 1),
(7, N'₹100', 10000, 1),
(8, N'₹200', 20000, 1),
(9, N'₹500', 50000, 1),
(10, N'₹2000', 200000, 1),
(11, N'50 paise', 50, 1),
(12, N'₹1 coin', 100, 1),
(13, N'₹2 coin', 200, 1),
(14, N'₹5 coin', 500, 1),
(15, N'₹10 coin', 1000, 1),
(16, N'₹20 coin', 2000, 1),
(-1, N'Gold (gm)', 0, 1),
(-2, N'Silver (gm)', 0, 1),
(-3, N'Copper (gm)', 0, 1),
(-4, N'Brass (gm)', 0, 1)
GO
insert into metals (id, metal) values (104, N'Gold'), (105, N'Silver'), (106, N'Copper'), (107, N'Brass')
GO
insert into hundika (id, hundi_name, is_live) values (1, N'Main hundi', 1), (2, N'Ganapathi hundi', 1)
GO
insert into commission‌_category (category_id, category_name) values (1, N'Priest'), (2, N'Assistant')
GO
insert into work_type (type_id, type) values (1, N'Construction'), (2, N'Renovation'), (3, N'Maintenance')
GO
insert into donation_purpose (id, item) values (1, N'Annadanam'), (2, N'Festival'), (3, N'Renovation')
GO
insert into offering_groups (group_id, group_name) values (1, N'Archana'), (2, N'Pooja'), (3, N'Prasadam')
GO
insert into devatha (dev_id, dev_name, dev_shortname) values (1, N'Subrahmanya', N'SUB'), (2, N'Ganapathi', N'GAN'), (3, N'Bhagavathi', N'BHA')
GO
-- Chart of accounts: acc_code has 6 digits, main_code is its first 3 and parent_code its
-- first 2. Parents: 10-19 assets (11 fixed assets, 14 works in progress), 20-49 liabilities
-- and reserve, 51-60 income, 61-80 expenses.
insert into coa_main (parent_code, main_code, main_name) values
(10, 101, N'Cash'),
(10, 102, N'Bank'),
(11, 110, N'Stock'),
(11, 111, N'Furniture'),
(11, 112, N'Vessels'),
(11, 113, N'Ornaments'),
(11, 118, N'Buildings'),
(20, 201, N'Sundry creditors'),
(20, 202, N'Loans'),
(49, 499, N'Reserve'),
(51, 511, N'Offerings'),
(51, 512, N'Donations'),
(51, 513, N'Hundika'),
(51, 514, N'Receipt book collection'),
(52, 521, N'Other Income'),
(52, 523, N'Interest'),
(52, 524, N'Membership'),
(52, 525, N'Gain on sale of assets'),
(61, 611, N'Discount'),
(61, 612, N'General Expenses'),
(62, 620, N'Materials'),
(62, 623, N'Tax'),
(62, 625, N'Loss on sale of assets'),
(70, 701, N'Fund transfer')
GO
insert into coa (parent_code, main_code, main_name, acc_code, acc_name, is_subacc) values
(10, 101, N'Cash', '101001', N'Cash in hand', 0),
(10, 102, N'Bank', '102001', N'Bank accounts', 1),
(10, 102, N'Bank', '102002', N'Fixed deposits', 1),
(10, 102, N'Bank', '102003', N'Recurring deposits', 1),
(11, 110, N'Stock', '110001', N'Stock of materials', 0),
(11, 111, N'Furniture', '111001', N'Furniture', 0),
(11, 112, N'Vessels', '112001', N'Vessels and utensils', 0),
(11, 113, N'Ornaments', '113001', N'Gold ornaments', 0),
(11, 113, N'Ornaments', '113002', N'Silver ornaments', 0),
(11, 118, N'Buildings', '118001', N'Temple building', 0),
(20, 201, N'Sundry creditors', '201001', N'Suppliers', 1),
(20, 201, N'Sundry creditors', '201002', N'Contractors', 1),
(20, 202, N'Loans', '202001', N'Loans', 1),
(49, 499, N'Reserve', '499001', N'Surplus', 0),
(51, 511, N'Offerings', '511001', N'Offerings', 0),
(51, 512, N'Donations', '512001', N'General donation', 0),
(51, 512, N'Donations', '512002', N'Annadanam', 0),
(51, 512, N'Donations', '512003', N'Building fund', 0),
(51, 513, N'Hundika', '513001', N'Temple hundika', 0),
(51, 513, N'Hundika', '513002', N'External hundika', 0),
(51, 514, N'Receipt book collection', '514001', N'Festival collection', 0),
(52, 521, N'Other Income', '521001', N'Rent', 0),
(52, 521, N'Other Income', '521002', N'Miscellaneous income', 0),
(52, 523, N'Interest', '523001', N'Savings bank interest', 0),
(52, 523, N'Interest', '523002', N'FD interest', 0),
(52, 524, N'Membership', '524001', N'Life membership', 0),
(52, 524, N'Membership', '524002', N'Annual subscription', 0),
(52, 525, N'Gain on sale of assets', '525001', N'Gain on sale of assets', 0),
(61, 611, N'Discount', '611001', N'Discount on offerings', 0),
(61, 612, N'General Expenses', '612001', N'Electricity', 0),
(61, 612, N'General Expenses', '612002', N'Salary', 0),
(61, 612, N'General Expenses', '612003', N'Pooja materials', 0),
(62, 620, N'Materials', '620000', N'Materials consumed', 0),
(62, 620, N'Materials', '620001', N'Purchases', 0),
(62, 623, N'Tax', '623001', N'TDS on interest', 0),
(62, 625, N'Loss on sale of assets', '625001', N'Loss on sale of assets', 0),
(70, 701, N'Fund transfer', '701001', N'Transfer to committees', 0)
GO
-- ---------------------------------------------------------------------------
-- Calendar, 2024-01-01 .. 2029-12-31, generated from the numbers 0..9999
-- ---------------------------------------------------------------------------
-- newcal_new: day of week of each date, exact (2024-01-01 was a Monday; 1 = Sunday).
insert into newcal_new (e_date, day_id)
select dateadd(D, n.i, '2024-01-01'), (n.i + 1) % 7 + 1
from (select a.d + 10 * b.d + 100 * c.d + 1000 * e.d as i from
  (select 0 as d union all select 1 union all select 2 union all select 3 union all select 4 union all select 5 union all select 6 union all select 7 union all select 8 union all select 9) a
  cross join (select 0 as d union all select 1 union all select 2 union all select 3 union all select 4 union all select 5 union all select 6 union all select 7 union all select 8 union all select 9) b
  cross join (select 0 as d union all select 1 union all select 2 union all select 3 union all select 4 union all select 5 union all select 6 union all select 7 union all select 8 union all select 9) c
  cross join (select 0 as d union all select 1 union all select 2 union all select 3 union all select 4 union all select 5 union all select 6 union all select 7 union all select 8 union all select 9) e) n
where n.i < 2192
GO
-- new_cal: the moment each star begins. APPROXIMATION, no ephemeris: the moon is taken to move
-- at its mean sidereal rate, one star every 27.321661 / 27 days = 87429 s, starting from the
-- mean-longitude position (Lahiri ayanamsa) at 2024-01-01 00:00 IST: star 10 (Makam) began
-- 57801 s before it. The true moment can differ by up to about half a day.
insert into new_cal (s_id, e_date)
select (n.i + 9) % 27 + 1, dateadd(SS, n.i * 87429 - 57801, '2024-01-01')
from (select a.d + 10 * b.d + 100 * c.d + 1000 * e.d as i from
  (select 0 as d union all select 1 union all select 2 union all select 3 union all select 4 union all select 5 union all select 6 union all select 7 union all select 8 union all select 9) a
  cross join (select 0 as d union all select 1 union all select 2 union all select 3 union all select 4 union all select 5 union all select 6 union all select 7 union all select 8 union all select 9) b
  cross join (select 0 as d union all select 1 union all select 2 union all select 3 union all select 4 union all select 5 union all select 6 union all select 7 union all select 8 union all select 9) c
  cross join (select 0 as d union all select 1 union all select 2 union all select 3 union all select 4 union all select 5 union all select 6 union all select 7 union all select 8 union all select 9) e) n
where n.i < 2168
GO
-- sun_rise: APPROXIMATION, 06:20 every day (Kerala's sunrise stays within about 25 minutes of it).
insert into sun_rise (rise)
select dateadd(SS, n.i * 86400 + 22800, '2024-01-01')
from (select a.d + 10 * b.d + 100 * c.d + 1000 * e.d as i from
  (select 0 as d union all select 1 union all select 2 union all select 3 union all select 4 union all select 5 union all select 6 union all select 7 union all select 8 union all select 9) a
  cross join (select 0 as d union all select 1 union all select 2 union all select 3 union all select 4 union all select 5 union all select 6 union all select 7 union all select 8 union all select 9) b
  cross join (select 0 as d union all select 1 union all select 2 union all select 3 union all select 4 union all select 5 union all select 6 union all select 7 union all select 8 union all select 9) c
  cross join (select 0 as d union all select 1 union all select 2 union all select 3 union all select 4 union all select 5 union all select 6 union all select 7 union all select 8 union all select 9) e) n
where n.i < 2192
GO
