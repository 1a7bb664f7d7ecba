-- data/account.mdb の表。Access(Jet)の型は宣言型で表す: TEXT_DATE は日付/時刻(yyyy/MM/dd HH:mm:ss の文字列)、
-- CURRENCY は通貨、YESNO は Yes/No、INTEGER PRIMARY KEY はオートナンバー
CREATE TABLE 収支(id INTEGER PRIMARY KEY, input_date TEXT_DATE, in_out_money CURRENCY, account_name TEXT, category_name TEXT, detail_name TEXT, comment_area TEXT, category_division TEXT);
CREATE TABLE 口座(id INTEGER PRIMARY KEY, account_name TEXT, account_category TEXT, initial_money CURRENCY);
CREATE TABLE 費目設定テーブル(id INTEGER PRIMARY KEY, category_name TEXT, category_division TEXT);
CREATE TABLE 内訳設定テーブル(id INTEGER PRIMARY KEY, detail_name TEXT, category_slave TEXT);
CREATE TABLE ユーザ設定(id INTEGER, user_name TEXT, use_password YESNO, pass_word TEXT, first_cache INTEGER, start_month INTEGER, forgot_password TEXT);
CREATE TABLE 口座種別(id INTEGER PRIMARY KEY, account_category TEXT);
INSERT INTO 費目設定テーブル(category_name, category_division) VALUES('99 口座間移動', '口座間移動');
