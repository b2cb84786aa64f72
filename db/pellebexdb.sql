-- PririBex blank database `pellebexdb`.
-- Restored by RestoreBlankDatabase (src/ModuleDatabase.vb) on a root login to a server that has
-- no pellebexdb, or by hand:  mariadb -h HOST -uroot -p pellebexdb < db/pellebexdb.sql
-- Every table, column, index, procedure and seed row here is worked out from the SQL in src/*.vb,
-- the typed DataSets and the DataPropertyName bindings of the grids.  The tables created or changed by
-- the Database Update routines (ModuleDatabaseUpdates*.vb) are already in their updated shape.
-- No user variables and no apostrophes in comments here: RestoreBlankDatabase runs this file
-- through the connection of the program (MySqlScript), where a user variable is a parameter.

SET NAMES utf8mb4;
SET FOREIGN_KEY_CHECKS = 0;
SET SQL_MODE = 'NO_AUTO_VALUE_ON_ZERO,NO_ENGINE_SUBSTITUTION';

-- ---------------------------------------------------------------------------------------------
-- System: variables, installation (licence), products, menu options, users and rights
-- ---------------------------------------------------------------------------------------------

CREATE TABLE `sys_variable` (
  `idsys_variable` int(10) unsigned NOT NULL AUTO_INCREMENT,
  `variable_name` varchar(100) NOT NULL DEFAULT '',
  `variable_values` text,
  PRIMARY KEY (`idsys_variable`),
  UNIQUE KEY `Index_variable_name` (`variable_name`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

-- One row per computer and product; activation is the licence string (empty on a fresh install).
CREATE TABLE `installation` (
  `idinstallation` int(10) unsigned NOT NULL AUTO_INCREMENT,
  `computerid` varchar(45) NOT NULL DEFAULT '',
  `computer_name` varchar(100) NOT NULL DEFAULT '',
  `product_code` varchar(20) NOT NULL DEFAULT '',
  `product_name` varchar(100) DEFAULT NULL,
  `activation` text,
  `user_number` int(10) unsigned DEFAULT NULL,
  `valid_date` date DEFAULT NULL,
  `date_created` date DEFAULT NULL,
  PRIMARY KEY (`idinstallation`),
  KEY `Index_computer` (`computerid`,`computer_name`,`product_code`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `product` (
  `idproduct` int(10) unsigned NOT NULL AUTO_INCREMENT,
  `product_code` varchar(20) NOT NULL DEFAULT '',
  `product_name` varchar(100) NOT NULL DEFAULT '',
  PRIMARY KEY (`idproduct`),
  UNIQUE KEY `Index_product_code` (`product_code`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `menu_options` (
  `idmenu_options` int(10) unsigned NOT NULL AUTO_INCREMENT,
  `menu_name` varchar(100) NOT NULL DEFAULT '',
  `description` varchar(255) DEFAULT NULL,
  `accessibility` tinyint(1) NOT NULL DEFAULT '0',
  PRIMARY KEY (`idmenu_options`),
  UNIQUE KEY `Index_menu_name` (`menu_name`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `department` (
  `iddepartment` int(10) unsigned NOT NULL AUTO_INCREMENT,
  `department` varchar(100) NOT NULL DEFAULT '',
  PRIMARY KEY (`iddepartment`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `users` (
  `idusers` int(10) unsigned NOT NULL AUTO_INCREMENT,
  `user_login` varchar(16) NOT NULL DEFAULT '',
  `user_name` varchar(100) NOT NULL DEFAULT '',
  `password` char(40) CHARACTER SET latin1 COLLATE latin1_swedish_ci DEFAULT NULL,
  `initial` varchar(10) NOT NULL DEFAULT '',
  `employee_id` varchar(45) DEFAULT NULL,
  `position` varchar(100) DEFAULT NULL,
  `admin` tinyint(1) NOT NULL DEFAULT '0',
  `closed` tinyint(1) NOT NULL DEFAULT '0',
  `blocked` tinyint(1) NOT NULL DEFAULT '0',
  `collector_change` tinyint(1) DEFAULT '0',
  `idcollector` int(10) unsigned DEFAULT NULL,
  `iddepartment` int(10) unsigned DEFAULT NULL,
  `email` text CHARACTER SET latin1 COLLATE latin1_swedish_ci NOT NULL DEFAULT '',
  `user_image` mediumblob,
  `filesize` int(10) unsigned NOT NULL DEFAULT '0',
  `last_update` datetime DEFAULT NULL,
  `date_created` datetime DEFAULT NULL,
  `date_closed` date DEFAULT NULL,
  `date_reset` date DEFAULT NULL,
  `date_blocked` date DEFAULT NULL,
  PRIMARY KEY (`idusers`),
  UNIQUE KEY `Index_user_login` (`user_login`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `access` (
  `idaccess` int(10) unsigned NOT NULL AUTO_INCREMENT,
  `access` varchar(100) NOT NULL DEFAULT '',
  PRIMARY KEY (`idaccess`),
  UNIQUE KEY `Index_access` (`access`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

-- The rights of a user per project: one row per (project, access, user); add_right allows adding.
CREATE TABLE `user_access` (
  `idproject` int(10) unsigned NOT NULL DEFAULT '1',
  `idaccess` int(10) unsigned NOT NULL DEFAULT '0',
  `idusers` int(10) unsigned NOT NULL DEFAULT '0',
  `add_right` tinyint(1) NOT NULL DEFAULT '0',
  PRIMARY KEY (`idproject`,`idaccess`,`idusers`),
  KEY `Index_users` (`idusers`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `audit_trail` (
  `idaudit_trail` int(10) unsigned NOT NULL AUTO_INCREMENT,
  `idproject` int(10) unsigned DEFAULT NULL,
  `idusers` int(10) unsigned DEFAULT NULL,
  `user_activity` varchar(100) NOT NULL DEFAULT '',
  `section` varchar(100) DEFAULT NULL,
  `description` text,
  `computer_name` varchar(100) DEFAULT NULL,
  `last_update` datetime DEFAULT NULL,
  PRIMARY KEY (`idaudit_trail`),
  KEY `Index_users` (`idusers`),
  KEY `Index_last_update` (`last_update`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

-- ---------------------------------------------------------------------------------------------
-- Projects, fiscal periods, signatories, printing
-- ---------------------------------------------------------------------------------------------

CREATE TABLE `project` (
  `idproject` int(10) unsigned NOT NULL AUTO_INCREMENT,
  `project_name` varchar(100) NOT NULL DEFAULT '',
  `initial_mode` tinyint(1) NOT NULL DEFAULT '0',
  `forward_balance_date` date DEFAULT NULL,
  `forward_lock` tinyint(1) NOT NULL DEFAULT '0',
  `closed` tinyint(1) NOT NULL DEFAULT '0',
  `date_closed` date DEFAULT NULL,
  `date_entered` datetime DEFAULT NULL,
  `idusers` int(10) unsigned DEFAULT NULL,
  PRIMARY KEY (`idproject`),
  UNIQUE KEY `Index_project_name` (`project_name`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `project_var` (
  `idproject_var` int(10) unsigned NOT NULL AUTO_INCREMENT,
  `idproject` int(10) unsigned NOT NULL DEFAULT '1',
  `admin_fee` int(10) unsigned DEFAULT NULL,
  `cash_on_hand` int(10) unsigned DEFAULT NULL,
  `cash_withdrawal` int(10) unsigned DEFAULT NULL,
  PRIMARY KEY (`idproject_var`),
  UNIQUE KEY `Index_project` (`idproject`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `fiscal_year` (
  `idfiscal_year` int(10) unsigned NOT NULL AUTO_INCREMENT,
  `fiscal_year` varchar(10) NOT NULL DEFAULT '',
  `closed` tinyint(1) NOT NULL DEFAULT '0',
  `date_entered` datetime DEFAULT NULL,
  `idusers` int(10) unsigned DEFAULT NULL,
  PRIMARY KEY (`idfiscal_year`),
  UNIQUE KEY `Index_fiscal_year` (`fiscal_year`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `fiscal_month` (
  `idfiscal_month` int(10) unsigned NOT NULL AUTO_INCREMENT,
  `idfiscal_year` int(10) unsigned NOT NULL DEFAULT '0',
  `fiscal_month` varchar(20) NOT NULL DEFAULT '',
  `month_beg` date DEFAULT NULL,
  `month_end` date DEFAULT NULL,
  `closed` tinyint(1) NOT NULL DEFAULT '0',
  `date_entered` datetime DEFAULT NULL,
  `idusers` int(10) unsigned DEFAULT NULL,
  PRIMARY KEY (`idfiscal_month`),
  KEY `Index_fiscal_year` (`idfiscal_year`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `tran_fiscal_month` (
  `idtran_fiscal_month` int(10) unsigned NOT NULL AUTO_INCREMENT,
  `idtran` int(10) unsigned NOT NULL DEFAULT '0',
  `idfiscal_month` int(10) unsigned NOT NULL DEFAULT '0',
  PRIMARY KEY (`idtran_fiscal_month`),
  UNIQUE KEY `Index_tran` (`idtran`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `signatories` (
  `idsignatories` int(10) unsigned NOT NULL AUTO_INCREMENT,
  `document` varchar(100) NOT NULL DEFAULT '',
  `heading` varchar(100) DEFAULT NULL,
  `name` varchar(100) DEFAULT NULL,
  `position` varchar(100) DEFAULT NULL,
  `heading2` varchar(100) DEFAULT NULL,
  `name2` varchar(100) DEFAULT NULL,
  `position2` varchar(100) DEFAULT NULL,
  `heading3` varchar(100) DEFAULT NULL,
  `name3` varchar(100) DEFAULT NULL,
  `position3` varchar(100) DEFAULT NULL,
  `heading4` varchar(100) DEFAULT NULL,
  `name4` varchar(100) DEFAULT NULL,
  `position4` varchar(100) DEFAULT NULL,
  `heading5` varchar(100) DEFAULT NULL,
  `name5` varchar(100) DEFAULT NULL,
  `position5` varchar(100) DEFAULT NULL,
  `idproject` tinyint(3) unsigned NOT NULL DEFAULT '1',
  PRIMARY KEY (`idsignatories`),
  KEY `Index_document` (`document`,`idproject`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

-- Printing setup per document type; the margins come from Database Update 4.1.5.6.
CREATE TABLE `printerset` (
  `idprinterset` int(10) unsigned NOT NULL AUTO_INCREMENT,
  `doc_type` varchar(45) NOT NULL DEFAULT '',
  `description` varchar(100) DEFAULT NULL,
  `font` varchar(45) DEFAULT NULL,
  `font_size` varchar(45) DEFAULT NULL,
  `design` varchar(45) DEFAULT NULL,
  `page1` int(10) DEFAULT NULL,
  `page2` int(10) DEFAULT NULL,
  `centerfold` int(10) DEFAULT NULL,
  `starting_line` int(10) DEFAULT NULL,
  `top_margin` decimal(8,2) NOT NULL DEFAULT '0.00',
  `bottom_margin` decimal(8,2) NOT NULL DEFAULT '0.00',
  `left_margin` decimal(8,2) NOT NULL DEFAULT '0.00',
  `right_margin` decimal(8,2) NOT NULL DEFAULT '0.00',
  PRIMARY KEY (`idprinterset`),
  UNIQUE KEY `Index_doc_type` (`doc_type`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `printdetail` (
  `idprintdetail` int(10) unsigned NOT NULL AUTO_INCREMENT,
  `idprinterset` int(10) unsigned NOT NULL DEFAULT '0',
  `field_name` varchar(45) NOT NULL DEFAULT '',
  `field_row` int(10) DEFAULT NULL,
  `field_col` int(10) DEFAULT NULL,
  `field_width` int(10) DEFAULT NULL,
  PRIMARY KEY (`idprintdetail`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

-- ---------------------------------------------------------------------------------------------
-- Chart of accounts (four levels) and account interfaces
-- ---------------------------------------------------------------------------------------------

-- Level 1 ids are fixed: the reports read 1-3 as balance sheet and 4-5 as income statement.
CREATE TABLE `gl1` (
  `idgl1` int(10) unsigned NOT NULL AUTO_INCREMENT,
  `gl1_code` varchar(10) DEFAULT NULL,
  `gl1_name` varchar(45) NOT NULL DEFAULT '',
  PRIMARY KEY (`idgl1`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `gl2` (
  `idgl2` int(10) unsigned NOT NULL AUTO_INCREMENT,
  `idgl1` int(10) unsigned NOT NULL DEFAULT '0',
  `gl2_code` varchar(20) NOT NULL DEFAULT '',
  `gl2_name` varchar(100) NOT NULL DEFAULT '',
  `nolevel` tinyint(1) NOT NULL DEFAULT '0',
  `closed` tinyint(1) NOT NULL DEFAULT '0',
  `date_created` datetime DEFAULT NULL,
  `idusers` int(10) unsigned DEFAULT NULL,
  PRIMARY KEY (`idgl2`),
  KEY `Index_gl1` (`idgl1`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `gl3` (
  `idgl3` int(10) unsigned NOT NULL AUTO_INCREMENT,
  `idgl2` int(10) unsigned NOT NULL DEFAULT '0',
  `gl3_code` varchar(20) NOT NULL DEFAULT '',
  `gl3_code_level` varchar(20) DEFAULT NULL,
  `gl3_name` varchar(100) NOT NULL DEFAULT '',
  `nolevel` tinyint(1) NOT NULL DEFAULT '0',
  `closed` tinyint(1) NOT NULL DEFAULT '0',
  `date_created` datetime DEFAULT NULL,
  `idusers` int(10) unsigned DEFAULT NULL,
  PRIMARY KEY (`idgl3`),
  UNIQUE KEY `index_3rdlevel` (`gl3_code_level`),
  KEY `Index_gl2` (`idgl2`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

-- Level 4 accounts per project.  The tags (account, subsidiary, share, savings, ...) mark what an
-- account is used for; withdrawal/share (4.1.5.3), savings/timedep (4.1.5.5), interest_receivable
-- (4.8.0.0) come from the Database Update routines.  interest, interest_dim, service, service_dim
-- and fines hold the idgl4 of a loan account's income accounts (Loan Setup; NULL = none).
CREATE TABLE `gl4` (
  `idgl4` int(10) unsigned NOT NULL AUTO_INCREMENT,
  `idproject` int(10) unsigned NOT NULL DEFAULT '1',
  `idgl3` int(10) unsigned NOT NULL DEFAULT '0',
  `gl4_code` varchar(45) NOT NULL DEFAULT '',
  `gl4_name` varchar(100) NOT NULL DEFAULT '',
  `short_name` varchar(45) DEFAULT NULL,
  `trans_code` varchar(10) DEFAULT NULL,
  `debit` tinyint(1) NOT NULL DEFAULT '0',
  `account` tinyint(1) NOT NULL DEFAULT '0',
  `subsidiary` tinyint(1) NOT NULL DEFAULT '0',
  `bank` tinyint(1) NOT NULL DEFAULT '0',
  `share` tinyint(1) NOT NULL DEFAULT '0',
  `savings` tinyint(1) NOT NULL DEFAULT '0',
  `timedep` tinyint(1) NOT NULL DEFAULT '0',
  `withdrawal` tinyint(1) NOT NULL DEFAULT '0',
  `interest` int(10) unsigned DEFAULT NULL,
  `interest_dim` int(10) unsigned DEFAULT NULL,
  `service` int(10) unsigned DEFAULT NULL,
  `service_dim` int(10) unsigned DEFAULT NULL,
  `fines` int(10) unsigned DEFAULT NULL,
  `fines_rate` decimal(8,4) NOT NULL DEFAULT '0.0000',
  `fines_rate_after` decimal(8,4) NOT NULL DEFAULT '0.0000',
  `rebate` tinyint(1) NOT NULL DEFAULT '0',
  `not_deducted` tinyint(1) NOT NULL DEFAULT '0',
  `print_ledger` tinyint(1) NOT NULL DEFAULT '0',
  `hold_out_amount` decimal(15,2) NOT NULL DEFAULT '0.00',
  `interest_receivable` int(10) unsigned DEFAULT NULL,
  `closed` tinyint(1) NOT NULL DEFAULT '0',
  `date_closed` date DEFAULT NULL,
  `date_created` datetime NOT NULL DEFAULT '0000-00-00 00:00:00',
  `last_update` datetime DEFAULT NULL,
  `idusers` int(10) unsigned NOT NULL DEFAULT '0',
  PRIMARY KEY (`idgl4`),
  UNIQUE KEY `Index_trans_code` (`trans_code`),
  KEY `Index_project` (`idproject`),
  KEY `Index_gl3` (`idgl3`),
  KEY `Index_gl4_code` (`gl4_code`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

-- Report columns per journal (column interface report); 4.1.8.6 shape.
CREATE TABLE `column_interface` (
  `idcolumn_interface` int(10) unsigned NOT NULL AUTO_INCREMENT,
  `idproject` int(10) unsigned NOT NULL DEFAULT '1',
  `idjournal_type` int(10) unsigned NOT NULL DEFAULT '0',
  `idgl4` int(10) unsigned DEFAULT NULL,
  `idgl3` int(10) unsigned DEFAULT NULL,
  `column_order` int(10) unsigned NOT NULL DEFAULT '0',
  `column_title` varchar(45) DEFAULT NULL,
  `debit` tinyint(1) NOT NULL DEFAULT '0',
  `check_num` tinyint(1) NOT NULL DEFAULT '0',
  `third_level` tinyint(1) NOT NULL DEFAULT '0',
  PRIMARY KEY (`idcolumn_interface`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `column_interface_sum` (
  `idcolumn_interface_sum` int(10) unsigned NOT NULL AUTO_INCREMENT,
  `idproject` int(10) unsigned NOT NULL DEFAULT '1',
  `idjournal_type` int(10) unsigned NOT NULL DEFAULT '0',
  `idgl4` int(10) unsigned DEFAULT NULL,
  `idgl3` int(10) unsigned DEFAULT NULL,
  `column_order` int(10) unsigned NOT NULL DEFAULT '0',
  `column_title` varchar(45) DEFAULT NULL,
  `debit` tinyint(1) NOT NULL DEFAULT '0',
  PRIMARY KEY (`idcolumn_interface_sum`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `sched_interface` (
  `idsched_interface` int(10) unsigned NOT NULL AUTO_INCREMENT,
  `idproject` int(10) unsigned NOT NULL DEFAULT '1',
  `idgl4` int(10) unsigned NOT NULL DEFAULT '0',
  `sched_order` int(10) unsigned NOT NULL DEFAULT '0',
  PRIMARY KEY (`idsched_interface`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

-- Billing import transaction codes -> account.
CREATE TABLE `billing_interface` (
  `idbilling_interface` int(10) unsigned NOT NULL AUTO_INCREMENT,
  `idproject` int(10) unsigned NOT NULL DEFAULT '1',
  `transcode` varchar(45) NOT NULL DEFAULT '',
  `idgl4` int(10) unsigned DEFAULT NULL,
  PRIMARY KEY (`idbilling_interface`),
  KEY `Index_transcode` (`transcode`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `priority_loan` (
  `idpriority_loan` int(10) unsigned NOT NULL AUTO_INCREMENT,
  `idproject` int(10) unsigned NOT NULL DEFAULT '1',
  `idgl4` int(10) unsigned DEFAULT NULL,
  `value` varchar(45) NOT NULL DEFAULT '',
  PRIMARY KEY (`idpriority_loan`),
  UNIQUE KEY `Index_gl4` (`idproject`,`idgl4`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

-- Consolidated financial statements (4.5.0.2).
CREATE TABLE `consolidated_level1` (
  `idconsolidated_level1` int(10) unsigned NOT NULL AUTO_INCREMENT,
  `gl1_name` varchar(45) NOT NULL DEFAULT '',
  PRIMARY KEY (`idconsolidated_level1`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `consolidated` (
  `idconsolidated` int(10) unsigned NOT NULL AUTO_INCREMENT,
  `idconsolidated_level1` int(10) unsigned NOT NULL DEFAULT '0',
  `consolidated_title` varchar(100) NOT NULL DEFAULT '',
  `title_order` int(10) unsigned DEFAULT NULL,
  PRIMARY KEY (`idconsolidated`),
  UNIQUE KEY `Index_2` (`consolidated_title`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `consolidated_detail` (
  `idconsolidated_detail` int(10) unsigned NOT NULL AUTO_INCREMENT,
  `idconsolidated` int(10) unsigned NOT NULL DEFAULT '0',
  `idproject` int(10) unsigned NOT NULL DEFAULT '0',
  `idgl4` int(10) unsigned NOT NULL DEFAULT '0',
  `gl4_code` varchar(45) NOT NULL DEFAULT '',
  `gl4_name` varchar(100) NOT NULL DEFAULT '',
  PRIMARY KEY (`idconsolidated_detail`),
  UNIQUE KEY `Index_unique_detail` (`idproject`,`idgl4`),
  KEY `FK_consolidated_detail_1` (`idconsolidated`),
  CONSTRAINT `FK_consolidated_detail_1` FOREIGN KEY (`idconsolidated`) REFERENCES `consolidated` (`idconsolidated`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `duefrom` (
  `idduefrom` int(10) unsigned NOT NULL AUTO_INCREMENT,
  `idproject` int(10) unsigned NOT NULL DEFAULT '0',
  `idgl4_duefrom` int(10) unsigned NOT NULL DEFAULT '0',
  `gl4_code_duefrom` varchar(45) NOT NULL DEFAULT '',
  `gl4_name_duefrom` varchar(100) NOT NULL DEFAULT '',
  `idgl4_dueto` int(10) unsigned NOT NULL DEFAULT '0',
  `gl4_code_dueto` varchar(45) NOT NULL DEFAULT '',
  `gl4_name_dueto` varchar(100) NOT NULL DEFAULT '',
  PRIMARY KEY (`idduefrom`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `other_assets` (
  `idother_assets` int(10) unsigned NOT NULL AUTO_INCREMENT,
  `other_assets_title` varchar(100) NOT NULL DEFAULT '',
  `project1_idgl4` int(10) unsigned DEFAULT NULL,
  `project2_idgl4` int(10) unsigned DEFAULT NULL,
  `project3_idgl4` int(10) unsigned DEFAULT NULL,
  `project4_idgl4` int(10) unsigned DEFAULT NULL,
  `project5_idgl4` int(10) unsigned DEFAULT NULL,
  `project6_idgl4` int(10) unsigned DEFAULT NULL,
  `project7_idgl4` int(10) unsigned DEFAULT NULL,
  `project8_idgl4` int(10) unsigned DEFAULT NULL,
  `project9_idgl4` int(10) unsigned DEFAULT NULL,
  `project10_idgl4` int(10) unsigned DEFAULT NULL,
  `account1` varchar(100) DEFAULT NULL,
  `account2` varchar(100) DEFAULT NULL,
  `account3` varchar(100) DEFAULT NULL,
  `account4` varchar(100) DEFAULT NULL,
  `account5` varchar(100) DEFAULT NULL,
  `account6` varchar(100) DEFAULT NULL,
  `account7` varchar(100) DEFAULT NULL,
  `account8` varchar(100) DEFAULT NULL,
  `account9` varchar(100) DEFAULT NULL,
  `account10` varchar(100) DEFAULT NULL,
  PRIMARY KEY (`idother_assets`),
  UNIQUE KEY `Index_title` (`other_assets_title`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `other_liabilities` (
  `idother_liabilities` int(10) unsigned NOT NULL AUTO_INCREMENT,
  `other_liabilities_title` varchar(100) NOT NULL DEFAULT '',
  `project1_idgl4` int(10) unsigned DEFAULT NULL,
  `project2_idgl4` int(10) unsigned DEFAULT NULL,
  `project3_idgl4` int(10) unsigned DEFAULT NULL,
  `project4_idgl4` int(10) unsigned DEFAULT NULL,
  `project5_idgl4` int(10) unsigned DEFAULT NULL,
  `project6_idgl4` int(10) unsigned DEFAULT NULL,
  `project7_idgl4` int(10) unsigned DEFAULT NULL,
  `project8_idgl4` int(10) unsigned DEFAULT NULL,
  `project9_idgl4` int(10) unsigned DEFAULT NULL,
  `project10_idgl4` int(10) unsigned DEFAULT NULL,
  `account1` varchar(100) DEFAULT NULL,
  `account2` varchar(100) DEFAULT NULL,
  `account3` varchar(100) DEFAULT NULL,
  `account4` varchar(100) DEFAULT NULL,
  `account5` varchar(100) DEFAULT NULL,
  `account6` varchar(100) DEFAULT NULL,
  `account7` varchar(100) DEFAULT NULL,
  `account8` varchar(100) DEFAULT NULL,
  `account9` varchar(100) DEFAULT NULL,
  `account10` varchar(100) DEFAULT NULL,
  PRIMARY KEY (`idother_liabilities`),
  UNIQUE KEY `Index_title` (`other_liabilities_title`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `undivided_profits` (
  `idundivided_profits` int(10) unsigned NOT NULL AUTO_INCREMENT,
  `undivided_profits_title` varchar(100) NOT NULL DEFAULT '',
  `project1_idgl4` int(10) unsigned DEFAULT NULL,
  `project2_idgl4` int(10) unsigned DEFAULT NULL,
  `project3_idgl4` int(10) unsigned DEFAULT NULL,
  `project4_idgl4` int(10) unsigned DEFAULT NULL,
  `project5_idgl4` int(10) unsigned DEFAULT NULL,
  `project6_idgl4` int(10) unsigned DEFAULT NULL,
  `project7_idgl4` int(10) unsigned DEFAULT NULL,
  `project8_idgl4` int(10) unsigned DEFAULT NULL,
  `project9_idgl4` int(10) unsigned DEFAULT NULL,
  `project10_idgl4` int(10) unsigned DEFAULT NULL,
  `account1` varchar(100) DEFAULT NULL,
  `account2` varchar(100) DEFAULT NULL,
  `account3` varchar(100) DEFAULT NULL,
  `account4` varchar(100) DEFAULT NULL,
  `account5` varchar(100) DEFAULT NULL,
  `account6` varchar(100) DEFAULT NULL,
  `account7` varchar(100) DEFAULT NULL,
  `account8` varchar(100) DEFAULT NULL,
  `account9` varchar(100) DEFAULT NULL,
  `account10` varchar(100) DEFAULT NULL,
  PRIMARY KEY (`idundivided_profits`),
  UNIQUE KEY `Index_title` (`undivided_profits_title`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

-- ---------------------------------------------------------------------------------------------
-- Clients and their lookups
-- ---------------------------------------------------------------------------------------------

CREATE TABLE `gender` (
  `idgender` int(10) unsigned NOT NULL AUTO_INCREMENT,
  `gender` varchar(20) NOT NULL DEFAULT '',
  PRIMARY KEY (`idgender`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `civil_status` (
  `idcivil_status` int(10) unsigned NOT NULL AUTO_INCREMENT,
  `civil_status` varchar(20) NOT NULL DEFAULT '',
  PRIMARY KEY (`idcivil_status`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `client_type` (
  `idclient_type` int(10) unsigned NOT NULL AUTO_INCREMENT,
  `client_type` varchar(45) NOT NULL DEFAULT '',
  `idproject` int(10) unsigned NOT NULL DEFAULT '1',
  PRIMARY KEY (`idclient_type`),
  UNIQUE KEY `Index_client_type` (`client_type`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `client_category` (
  `idclient_category` int(10) unsigned NOT NULL AUTO_INCREMENT,
  `client_category` varchar(45) NOT NULL DEFAULT '',
  PRIMARY KEY (`idclient_category`),
  UNIQUE KEY `Index_client_category` (`client_category`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `client_branch` (
  `idclient_branch` int(10) unsigned NOT NULL AUTO_INCREMENT,
  `client_branch` varchar(45) NOT NULL DEFAULT '',
  PRIMARY KEY (`idclient_branch`),
  UNIQUE KEY `Index_client_branch` (`client_branch`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `group_area` (
  `idgroup_area` int(10) unsigned NOT NULL AUTO_INCREMENT,
  `group_area` varchar(45) NOT NULL DEFAULT '',
  `closed` tinyint(1) NOT NULL DEFAULT '0',
  `date_closed` date DEFAULT NULL,
  `date_entered` datetime DEFAULT NULL,
  `idusers` int(10) unsigned DEFAULT NULL,
  `idproject` int(10) unsigned NOT NULL DEFAULT '1',
  PRIMARY KEY (`idgroup_area`),
  UNIQUE KEY `Index_group_area` (`group_area`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `cluster` (
  `idcluster` int(10) unsigned NOT NULL AUTO_INCREMENT,
  `idgroup_area` int(10) unsigned DEFAULT NULL,
  `cluster` varchar(45) NOT NULL DEFAULT '',
  `closed` tinyint(1) NOT NULL DEFAULT '0',
  `date_closed` date DEFAULT NULL,
  `date_entered` datetime DEFAULT NULL,
  `idusers` int(10) unsigned DEFAULT NULL,
  `idproject` int(10) unsigned NOT NULL DEFAULT '1',
  PRIMARY KEY (`idcluster`),
  UNIQUE KEY `Index_cluster` (`idgroup_area`,`cluster`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `rank` (
  `idrank` int(10) unsigned NOT NULL AUTO_INCREMENT,
  `rank` varchar(45) NOT NULL DEFAULT '',
  `closed` tinyint(1) NOT NULL DEFAULT '0',
  `date_closed` date DEFAULT NULL,
  `date_entered` datetime DEFAULT NULL,
  `idusers` int(10) unsigned DEFAULT NULL,
  `idproject` int(10) unsigned NOT NULL DEFAULT '1',
  PRIMARY KEY (`idrank`),
  UNIQUE KEY `Index_rank` (`rank`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `collector` (
  `idcollector` int(10) unsigned NOT NULL AUTO_INCREMENT,
  `surname` varchar(45) NOT NULL DEFAULT '',
  `firstname` varchar(45) NOT NULL DEFAULT '',
  `midname` varchar(45) DEFAULT NULL,
  `closed` tinyint(1) NOT NULL DEFAULT '0',
  `date_closed` date DEFAULT NULL,
  `date_entered` datetime DEFAULT NULL,
  `idusers` int(10) unsigned DEFAULT NULL,
  `idproject` int(10) unsigned NOT NULL DEFAULT '1',
  PRIMARY KEY (`idcollector`),
  UNIQUE KEY `Index_collector` (`idproject`,`surname`,`firstname`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `client` (
  `idclient` int(10) unsigned NOT NULL AUTO_INCREMENT,
  `idproject` int(10) unsigned NOT NULL DEFAULT '1',
  `client_code` varchar(45) NOT NULL DEFAULT '',
  `account_name` varchar(150) NOT NULL DEFAULT '',
  `lastname` varchar(45) DEFAULT NULL,
  `firstname` varchar(45) DEFAULT NULL,
  `midname` varchar(45) DEFAULT NULL,
  `spousename` varchar(100) DEFAULT NULL,
  `birthdate` date DEFAULT NULL,
  `membership` date DEFAULT NULL,
  `gender` varchar(20) DEFAULT NULL,
  `idgender` int(10) unsigned DEFAULT NULL,
  `civilstatus` varchar(20) DEFAULT NULL,
  `idcivil_status` int(10) unsigned DEFAULT NULL,
  `education` varchar(100) DEFAULT NULL,
  `occupation` varchar(100) DEFAULT NULL,
  `employee_id` varchar(45) DEFAULT NULL,
  `street` varchar(150) DEFAULT NULL,
  `town` varchar(100) DEFAULT NULL,
  `city` varchar(100) DEFAULT NULL,
  `country` varchar(100) DEFAULT NULL,
  `zipcode` varchar(10) DEFAULT NULL,
  `telephonehome` varchar(45) DEFAULT NULL,
  `mobilephone` varchar(45) DEFAULT NULL,
  `email` varchar(100) CHARACTER SET latin1 COLLATE latin1_swedish_ci DEFAULT NULL,
  `businessname` varchar(150) DEFAULT NULL,
  `businesstype` varchar(100) DEFAULT NULL,
  `businessstreet` varchar(150) DEFAULT NULL,
  `businesstown` varchar(100) DEFAULT NULL,
  `businesscity` varchar(100) DEFAULT NULL,
  `businesscountry` varchar(100) DEFAULT NULL,
  `businesszipcode` varchar(10) DEFAULT NULL,
  `businesstelephone` varchar(45) DEFAULT NULL,
  `businessfax` varchar(45) DEFAULT NULL,
  `incase_name` varchar(150) DEFAULT NULL,
  `incase_address` varchar(150) DEFAULT NULL,
  `incase_relation` varchar(45) DEFAULT NULL,
  `incase_telephone` varchar(45) DEFAULT NULL,
  `idno_sss` varchar(45) DEFAULT NULL,
  `idno_tin` varchar(45) DEFAULT NULL,
  `idno_passport` varchar(45) DEFAULT NULL,
  `health_care` varchar(45) DEFAULT 'False',
  `idno_philhealth` varchar(45) DEFAULT NULL,
  `idno_pagibig` varchar(45) DEFAULT NULL,
  `idno_driverslicense` varchar(45) DEFAULT NULL,
  `idno_pnp` varchar(45) DEFAULT NULL,
  `idno_policeclearance` varchar(45) DEFAULT NULL,
  `idno_postalid` varchar(45) DEFAULT NULL,
  `atm_number` varchar(45) DEFAULT NULL,
  `client_category` varchar(45) DEFAULT NULL,
  `idclient_category` int(10) unsigned DEFAULT NULL,
  `idclient_type` int(10) unsigned DEFAULT NULL,
  `idclient_branch` int(10) unsigned DEFAULT NULL,
  `idgroup_area` int(10) unsigned DEFAULT NULL,
  `idcluster` int(10) unsigned DEFAULT NULL,
  `idrank` int(10) unsigned DEFAULT NULL,
  `idcollector` int(10) unsigned DEFAULT NULL,
  `subscribed_capital` decimal(15,2) NOT NULL DEFAULT '0.00',
  `voting_right` tinyint(1) NOT NULL DEFAULT '0',
  `in_good_standing` tinyint(1) NOT NULL DEFAULT '0',
  `withvehicle` tinyint(1) NOT NULL DEFAULT '0',
  `supplier` tinyint(1) NOT NULL DEFAULT '0',
  `exclude` tinyint(1) NOT NULL DEFAULT '0',
  `damayan_member` tinyint(1) NOT NULL DEFAULT '0',
  `closed` tinyint(1) NOT NULL DEFAULT '0',
  `password` char(40) CHARACTER SET latin1 COLLATE latin1_swedish_ci DEFAULT NULL,
  `date_closed` date DEFAULT NULL,
  `date_change_status` date DEFAULT NULL,
  `date_created` datetime DEFAULT NULL,
  `last_update` datetime DEFAULT NULL,
  `idusers` int(10) unsigned DEFAULT NULL,
  PRIMARY KEY (`idclient`),
  UNIQUE KEY `Index_client_code` (`idproject`,`client_code`),
  KEY `Index_account_name` (`account_name`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `client_image` (
  `idclient_image` int(10) unsigned NOT NULL AUTO_INCREMENT,
  `idclient` int(10) unsigned NOT NULL DEFAULT '0',
  `client_image` mediumblob,
  `signature` mediumblob,
  `filesize` int(10) unsigned NOT NULL DEFAULT '0',
  `filesize2` int(10) unsigned NOT NULL DEFAULT '0',
  PRIMARY KEY (`idclient_image`),
  UNIQUE KEY `Index_3` (`idclient`),
  KEY `FK_client_image_1` (`idclient`),
  CONSTRAINT `FK_client_image_1` FOREIGN KEY (`idclient`) REFERENCES `client` (`idclient`) ON DELETE CASCADE
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `beneficiary` (
  `idbeneficiary` int(10) unsigned NOT NULL AUTO_INCREMENT,
  `idclient` int(10) unsigned NOT NULL DEFAULT '0',
  `name` varchar(150) NOT NULL DEFAULT '',
  `relation` varchar(45) DEFAULT NULL,
  `birthdate` date DEFAULT NULL,
  `date_entered` datetime DEFAULT NULL,
  `idusers` int(10) unsigned DEFAULT NULL,
  PRIMARY KEY (`idbeneficiary`),
  KEY `Index_client` (`idclient`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `head_account` (
  `idhead_account` int(10) unsigned NOT NULL AUTO_INCREMENT,
  `head_account_id` int(10) unsigned NOT NULL DEFAULT '0',
  `sub_account_id` int(10) unsigned NOT NULL DEFAULT '0',
  PRIMARY KEY (`idhead_account`),
  UNIQUE KEY `Index_head_sub` (`head_account_id`,`sub_account_id`),
  CONSTRAINT `FK_head_account_1` FOREIGN KEY (`head_account_id`) REFERENCES `client` (`idclient`) ON DELETE CASCADE
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `client_balance` (
  `idclient_balance` int(10) unsigned NOT NULL AUTO_INCREMENT,
  `idclient` int(10) unsigned NOT NULL DEFAULT '0',
  `idgl4` int(10) unsigned NOT NULL DEFAULT '0',
  `balance` decimal(15,2) NOT NULL DEFAULT '0.00',
  `balance_date` date DEFAULT NULL,
  PRIMARY KEY (`idclient_balance`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

-- Client rows imported from a CSV before they are moved into client (frmMigrationClient2).
CREATE TABLE `client_migration` (
  `idclient_migration` int(10) unsigned NOT NULL AUTO_INCREMENT,
  `client_code` varchar(45) NOT NULL DEFAULT '',
  `account_name` varchar(150) NOT NULL DEFAULT '',
  `lastname` varchar(45) DEFAULT NULL,
  `firstname` varchar(45) DEFAULT NULL,
  `midname` varchar(45) DEFAULT NULL,
  `birthdate` date DEFAULT NULL,
  `membership` date DEFAULT NULL,
  `gender` varchar(20) DEFAULT NULL,
  `civilstatus` varchar(20) DEFAULT NULL,
  `occupation` varchar(100) DEFAULT NULL,
  `street` varchar(150) DEFAULT NULL,
  `town` varchar(100) DEFAULT NULL,
  `city` varchar(100) DEFAULT NULL,
  `country` varchar(100) DEFAULT NULL,
  `telephonehome` varchar(45) DEFAULT NULL,
  `businesstype` varchar(100) DEFAULT NULL,
  `client_category` varchar(45) DEFAULT NULL,
  PRIMARY KEY (`idclient_migration`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

-- ---------------------------------------------------------------------------------------------
-- Documents and transactions
-- ---------------------------------------------------------------------------------------------

CREATE TABLE `doc_type` (
  `iddoc_type` int(10) unsigned NOT NULL AUTO_INCREMENT,
  `doc_type` varchar(5) NOT NULL DEFAULT '',
  `description` varchar(45) NOT NULL DEFAULT '',
  PRIMARY KEY (`iddoc_type`),
  UNIQUE KEY `Index_description` (`description`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

-- Issued document numbers (Document Issuance); used = taken by a transaction.
CREATE TABLE `doc_num` (
  `iddoc_num` int(10) unsigned NOT NULL AUTO_INCREMENT,
  `idproject` int(10) unsigned NOT NULL DEFAULT '1',
  `iddoc_type` int(10) unsigned NOT NULL DEFAULT '0',
  `doc_num` varchar(20) NOT NULL DEFAULT '',
  `doc_date` date DEFAULT NULL,
  `used` tinyint(1) NOT NULL DEFAULT '0',
  `cancelled` tinyint(1) NOT NULL DEFAULT '0',
  `date_entered` datetime DEFAULT NULL,
  `idusers` int(10) unsigned DEFAULT NULL,
  PRIMARY KEY (`iddoc_num`),
  UNIQUE KEY `Index_doc_num` (`idproject`,`iddoc_type`,`doc_num`),
  KEY `Index_doc_type` (`iddoc_type`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `tran` (
  `idtran` int(10) unsigned NOT NULL AUTO_INCREMENT,
  `idproject` int(10) unsigned NOT NULL DEFAULT '1',
  `iddoc_type` int(10) unsigned NOT NULL DEFAULT '0',
  `iddoc_num` int(10) unsigned DEFAULT NULL,
  `doc_date` date DEFAULT NULL,
  `posted` tinyint(1) NOT NULL DEFAULT '0',
  `cancelled` tinyint(1) NOT NULL DEFAULT '0',
  `update_tag` tinyint(1) NOT NULL DEFAULT '0',
  `reprint` tinyint(1) NOT NULL DEFAULT '0',
  `summary` tinyint(1) NOT NULL DEFAULT '0',
  `idusers` int(10) unsigned DEFAULT NULL,
  `date_created` datetime DEFAULT NULL,
  `last_update` datetime DEFAULT NULL,
  PRIMARY KEY (`idtran`),
  KEY `Index_doc_num` (`iddoc_num`),
  KEY `Index_doc_date` (`idproject`,`doc_date`),
  KEY `Index_doc_type` (`iddoc_type`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `trandet` (
  `idtrandet` int(10) unsigned NOT NULL AUTO_INCREMENT,
  `idtran` int(10) unsigned NOT NULL DEFAULT '0',
  `idgl4` int(10) unsigned DEFAULT NULL,
  `idclient` int(10) unsigned DEFAULT NULL,
  `debit` decimal(15,2) NOT NULL DEFAULT '0.00',
  `credit` decimal(15,2) NOT NULL DEFAULT '0.00',
  `check_in` varchar(2) DEFAULT NULL,
  `idcheck` int(10) unsigned DEFAULT NULL,
  PRIMARY KEY (`idtrandet`),
  KEY `Index_tran` (`idtran`),
  KEY `Index_gl4` (`idgl4`),
  KEY `Index_client` (`idclient`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `explanation` (
  `idexplanation` int(10) unsigned NOT NULL AUTO_INCREMENT,
  `idtran` int(10) unsigned NOT NULL DEFAULT '0',
  `explanation` text,
  `bilang` int(10) unsigned NOT NULL DEFAULT '0',
  PRIMARY KEY (`idexplanation`),
  UNIQUE KEY `FK_explanation_1` (`idtran`) USING BTREE
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `explanation_copy` (
  `idtran` int(10) unsigned NOT NULL DEFAULT '0',
  `bilang` int(10) unsigned NOT NULL DEFAULT '0',
  `idexplanation` int(10) unsigned NOT NULL AUTO_INCREMENT,
  PRIMARY KEY (`idexplanation`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `tran_explanation` (
  `idtran_explanation` int(10) unsigned NOT NULL AUTO_INCREMENT,
  `idtran` int(10) unsigned NOT NULL DEFAULT '0',
  `idexplanation` int(10) unsigned NOT NULL DEFAULT '0',
  PRIMARY KEY (`idtran_explanation`),
  KEY `Index_tran` (`idtran`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `trandet_explanation` (
  `idtrandet_explanation` int(10) unsigned NOT NULL AUTO_INCREMENT,
  `idtrandet` int(10) unsigned NOT NULL DEFAULT '0',
  `explanation` varchar(150) NOT NULL DEFAULT '',
  PRIMARY KEY (`idtrandet_explanation`),
  UNIQUE KEY `Index_2` (`idtrandet`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `tran_collector` (
  `idtran_collector` int(10) unsigned NOT NULL AUTO_INCREMENT,
  `idtran` int(10) unsigned NOT NULL DEFAULT '0',
  `idcollector` int(10) unsigned NOT NULL DEFAULT '0',
  PRIMARY KEY (`idtran_collector`),
  UNIQUE KEY `Index_tran` (`idtran`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `tran_operation` (
  `idtran_operation` int(10) unsigned NOT NULL AUTO_INCREMENT,
  `idtran` int(10) unsigned NOT NULL DEFAULT '0',
  `operation` varchar(45) NOT NULL DEFAULT '',
  `idusers` int(10) unsigned DEFAULT NULL,
  `last_update` datetime DEFAULT NULL,
  PRIMARY KEY (`idtran_operation`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

-- Account register: an account of a client (savings, share, ...) under one gl4 account.
CREATE TABLE `account_register` (
  `idaccount_register` int(10) unsigned NOT NULL AUTO_INCREMENT,
  `idproject` int(10) unsigned NOT NULL DEFAULT '1',
  `iddoc_num` int(10) unsigned DEFAULT NULL,
  `doc_date` date DEFAULT NULL,
  `idgl4` int(10) unsigned DEFAULT NULL,
  `idclient` int(10) unsigned DEFAULT NULL,
  `idusers` int(10) unsigned DEFAULT NULL,
  `sched_payment` decimal(15,2) NOT NULL DEFAULT '0.00',
  `idmodepayment` int(10) unsigned DEFAULT NULL,
  `forwarded` tinyint(1) NOT NULL DEFAULT '0',
  `forward_balance` decimal(12,2) NOT NULL DEFAULT '0.00',
  `holdout` decimal(12,2) NOT NULL DEFAULT '0.00',
  `closed` tinyint(1) NOT NULL DEFAULT '0',
  `posted` tinyint(1) NOT NULL DEFAULT '0',
  `date_closed` date DEFAULT NULL,
  `date_created` datetime DEFAULT NULL,
  `last_update` datetime DEFAULT NULL,
  PRIMARY KEY (`idaccount_register`),
  KEY `Index_client` (`idclient`,`idgl4`),
  KEY `Index_gl4` (`idgl4`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `trandet_account` (
  `idtrandet_account` int(10) unsigned NOT NULL AUTO_INCREMENT,
  `idtrandet` int(10) unsigned NOT NULL DEFAULT '0',
  `idaccount_register` int(10) unsigned NOT NULL DEFAULT '0',
  PRIMARY KEY (`idtrandet_account`),
  UNIQUE KEY `Index_trandet` (`idtrandet`),
  KEY `Index_account_register` (`idaccount_register`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `forward_account` (
  `idforward_account` int(10) unsigned NOT NULL AUTO_INCREMENT,
  `idaccount_register` int(10) unsigned NOT NULL DEFAULT '0',
  `idtrandet` int(10) unsigned NOT NULL DEFAULT '0',
  PRIMARY KEY (`idforward_account`),
  KEY `Index_account_register` (`idaccount_register`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `modepayment` (
  `idmodepayment` int(10) unsigned NOT NULL AUTO_INCREMENT,
  `modepayment` varchar(45) NOT NULL DEFAULT '',
  `days` int(10) unsigned NOT NULL DEFAULT '0',
  PRIMARY KEY (`idmodepayment`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `unit_measure` (
  `idunit_measure` int(10) unsigned NOT NULL AUTO_INCREMENT,
  `unit_measure` varchar(45) NOT NULL DEFAULT '',
  PRIMARY KEY (`idunit_measure`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `group_product` (
  `idgroup_product` int(10) unsigned NOT NULL AUTO_INCREMENT,
  `group_product` varchar(45) NOT NULL DEFAULT '',
  PRIMARY KEY (`idgroup_product`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `trandet_sales` (
  `idtrandet_sales` int(10) unsigned NOT NULL AUTO_INCREMENT,
  `idtrandet` int(10) unsigned NOT NULL DEFAULT '0',
  `si_num` varchar(45) DEFAULT NULL,
  `charge_num` varchar(45) DEFAULT NULL,
  PRIMARY KEY (`idtrandet_sales`),
  UNIQUE KEY `Index_trandet` (`idtrandet`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `trandet_delivery` (
  `idtrandet_delivery` int(10) unsigned NOT NULL AUTO_INCREMENT,
  `idtrandet` int(10) unsigned NOT NULL DEFAULT '0',
  `dr_num` varchar(45) DEFAULT NULL,
  `po_num` varchar(45) DEFAULT NULL,
  PRIMARY KEY (`idtrandet_delivery`),
  UNIQUE KEY `Index_trandet` (`idtrandet`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `pettycash` (
  `idpettycash` int(10) unsigned NOT NULL AUTO_INCREMENT,
  `idtran` int(10) unsigned NOT NULL DEFAULT '0',
  `idtran_pettycash` int(10) unsigned NOT NULL DEFAULT '0',
  PRIMARY KEY (`idpettycash`),
  KEY `Index_tran` (`idtran`),
  KEY `Index_tran_pettycash` (`idtran_pettycash`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

-- Transactions imported from a file before posting (Import To Transaction).
CREATE TABLE `itran` (
  `iditran` int(10) unsigned NOT NULL AUTO_INCREMENT,
  `idproject` int(10) unsigned NOT NULL DEFAULT '1',
  `reference` varchar(45) DEFAULT NULL,
  `doc_date` date DEFAULT NULL,
  `idusers` int(10) unsigned DEFAULT NULL,
  `date_created` datetime DEFAULT NULL,
  PRIMARY KEY (`iditran`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `itrandet` (
  `iditrandet` int(10) unsigned NOT NULL AUTO_INCREMENT,
  `iditran` int(10) unsigned NOT NULL DEFAULT '0',
  `idclient` int(10) unsigned DEFAULT NULL,
  `idaccount_register` int(10) unsigned DEFAULT NULL,
  `client_code` varchar(45) DEFAULT NULL,
  `employee_id` varchar(45) DEFAULT NULL,
  `last_name` varchar(45) DEFAULT NULL,
  `first_name` varchar(45) DEFAULT NULL,
  `middle_name` varchar(45) DEFAULT NULL,
  `amount` decimal(15,2) NOT NULL DEFAULT '0.00',
  `reference` varchar(45) DEFAULT NULL,
  `not_found` tinyint(1) NOT NULL DEFAULT '0',
  PRIMARY KEY (`iditrandet`),
  KEY `Index_itran` (`iditran`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

-- ---------------------------------------------------------------------------------------------
-- Loans
-- ---------------------------------------------------------------------------------------------

-- Loan products (charges types) under a loan account; terms_type (4.1.5.3).
CREATE TABLE `loan_charges_type` (
  `idloan_charges_type` int(10) unsigned NOT NULL AUTO_INCREMENT,
  `idgl4` int(10) unsigned DEFAULT NULL,
  `loan_charges_type` varchar(100) NOT NULL DEFAULT '',
  `loan_type` varchar(45) DEFAULT NULL,
  `interest_rate` decimal(8,6) NOT NULL DEFAULT '0.000000',
  `interest_type` varchar(20) DEFAULT NULL,
  `terms` int(10) unsigned NOT NULL DEFAULT '0',
  `terms_type` varchar(20) DEFAULT NULL,
  `service_rate` decimal(8,4) NOT NULL DEFAULT '0.0000',
  `interest_add_on` tinyint(1) NOT NULL DEFAULT '0',
  `service_add_on` tinyint(1) NOT NULL DEFAULT '0',
  `service_amount` decimal(12,2) DEFAULT NULL,
  `special_loan` tinyint(1) NOT NULL DEFAULT '0',
  `range_from` decimal(15,2) NOT NULL DEFAULT '0.00',
  `range_to` decimal(15,2) NOT NULL DEFAULT '0.00',
  `closed` tinyint(1) NOT NULL DEFAULT '0',
  `date_closed` date DEFAULT NULL,
  `date_entered` datetime DEFAULT NULL,
  `idusers` int(10) unsigned DEFAULT NULL,
  PRIMARY KEY (`idloan_charges_type`),
  KEY `Index_gl4` (`idgl4`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

-- Charges deducted per loan product; days_divisor (4.1.6.0).
CREATE TABLE `loan_charges` (
  `idloan_charges` int(10) unsigned NOT NULL AUTO_INCREMENT,
  `idloan_charges_type` int(10) unsigned DEFAULT NULL,
  `idgl4` int(10) unsigned DEFAULT NULL,
  `amount` decimal(15,2) NOT NULL DEFAULT '0.00',
  `percent` decimal(8,4) NOT NULL DEFAULT '0.0000',
  `percentage` tinyint(1) NOT NULL DEFAULT '0',
  `interest_rate` decimal(8,6) NOT NULL DEFAULT '0.000000',
  `days_divisor` int(10) unsigned NOT NULL DEFAULT '0',
  `debit` tinyint(1) NOT NULL DEFAULT '0',
  `net_proceed` tinyint(1) NOT NULL DEFAULT '0',
  `flag` tinyint(1) NOT NULL DEFAULT '0',
  `closed` tinyint(1) NOT NULL DEFAULT '0',
  `date_closed` date DEFAULT NULL,
  `date_entered` datetime DEFAULT NULL,
  `idusers` int(10) unsigned DEFAULT NULL,
  PRIMARY KEY (`idloan_charges`),
  KEY `Index_loan_charges_type` (`idloan_charges_type`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `loan` (
  `idloan` int(10) unsigned NOT NULL AUTO_INCREMENT,
  `idproject` int(10) unsigned NOT NULL DEFAULT '1',
  `iddoc_num` int(10) unsigned DEFAULT NULL,
  `doc_date` date DEFAULT NULL,
  `idgl4` int(10) unsigned DEFAULT NULL,
  `idclient` int(10) unsigned DEFAULT NULL,
  `idusers` int(10) unsigned DEFAULT NULL,
  `idloan_charges_type` int(10) unsigned DEFAULT NULL,
  `idmodepayment` int(10) unsigned DEFAULT NULL,
  `loan_amount` decimal(15,2) NOT NULL DEFAULT '0.00',
  `total_loan_amount` decimal(15,2) NOT NULL DEFAULT '0.00',
  `interest_rate` decimal(8,6) DEFAULT NULL,
  `service_rate` decimal(8,4) NOT NULL DEFAULT '0.0000',
  `amortization` decimal(15,2) NOT NULL DEFAULT '0.00',
  `numberpayment` int(10) unsigned NOT NULL DEFAULT '0',
  `principal` decimal(15,2) NOT NULL DEFAULT '0.00',
  `interest` decimal(15,2) NOT NULL DEFAULT '0.00',
  `service_fee` decimal(15,2) NOT NULL DEFAULT '0.00',
  `service_amortize` tinyint(1) NOT NULL DEFAULT '0',
  `terms` int(10) unsigned NOT NULL DEFAULT '0',
  `terms_type` varchar(20) DEFAULT NULL,
  `days_divisor` int(10) unsigned NOT NULL DEFAULT '0',
  `date_granted` date DEFAULT NULL,
  `first_paydate` date DEFAULT NULL,
  `maturity` date DEFAULT NULL,
  `notes` text,
  `loan_status` varchar(45) DEFAULT NULL,
  `released` tinyint(1) NOT NULL DEFAULT '0',
  `restructured` tinyint(1) NOT NULL DEFAULT '0',
  `litigation` tinyint(1) NOT NULL DEFAULT '0',
  `closed` tinyint(1) NOT NULL DEFAULT '0',
  `diminishing` tinyint(1) NOT NULL DEFAULT '0',
  `declining` tinyint(1) NOT NULL DEFAULT '0',
  `addon` tinyint(1) NOT NULL DEFAULT '1',
  `deducted` tinyint(1) NOT NULL DEFAULT '0',
  `payroll` tinyint(1) NOT NULL DEFAULT '0',
  `posted` tinyint(1) NOT NULL DEFAULT '0',
  `cancelled` tinyint(1) NOT NULL DEFAULT '0',
  `loan_balance` decimal(15,2) NOT NULL DEFAULT '0.00',
  `interest_forward` decimal(15,2) NOT NULL DEFAULT '0.00',
  `service_forward` decimal(15,2) NOT NULL DEFAULT '0.00',
  `service_add_on` tinyint(1) NOT NULL DEFAULT '0',
  `service_amount` decimal(12,2) DEFAULT NULL,
  `idtran` int(10) unsigned DEFAULT NULL,
  `share_amort` decimal(12,2) DEFAULT NULL,
  `savings_amort` decimal(12,2) DEFAULT NULL,
  `salary` decimal(15,2) DEFAULT NULL,
  `payslip_deduction` decimal(15,2) DEFAULT NULL,
  `date_closed` date DEFAULT NULL,
  `date_created` datetime DEFAULT NULL,
  `last_update` datetime DEFAULT NULL,
  PRIMARY KEY (`idloan`),
  KEY `Index_client` (`idclient`),
  KEY `Index_doc_num` (`iddoc_num`),
  KEY `Index_gl4` (`idgl4`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

-- Amortization schedule; five decimals (4.1.5.9) keep the installments exact.
CREATE TABLE `amort` (
  `idamort` int(10) unsigned NOT NULL AUTO_INCREMENT,
  `idproject` int(10) unsigned NOT NULL DEFAULT '1',
  `idloan` int(10) unsigned NOT NULL DEFAULT '0',
  `pay_order` int(10) unsigned NOT NULL DEFAULT '0',
  `date_payment` date DEFAULT NULL,
  `principal` decimal(12,5) NOT NULL DEFAULT '0.00000',
  `interest` decimal(12,5) NOT NULL DEFAULT '0.00000',
  `service` decimal(12,5) NOT NULL DEFAULT '0.00000',
  `amount` decimal(12,5) NOT NULL DEFAULT '0.00000',
  `balance` decimal(14,5) NOT NULL DEFAULT '0.00000',
  `service_balance` decimal(12,5) DEFAULT NULL,
  `total_amort` decimal(12,5) DEFAULT NULL,
  `loan_balance` decimal(14,5) DEFAULT NULL,
  `share_amort` decimal(12,5) NOT NULL DEFAULT '0.00000',
  `savings_amort` decimal(12,5) NOT NULL DEFAULT '0.00000',
  PRIMARY KEY (`idamort`),
  KEY `Index_loan` (`idloan`,`pay_order`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `comaker` (
  `idcomaker` int(10) unsigned NOT NULL AUTO_INCREMENT,
  `idloan` int(10) unsigned NOT NULL DEFAULT '0',
  `idclient` int(10) unsigned DEFAULT NULL,
  `idaccount_register` int(10) unsigned DEFAULT NULL,
  `idgl4` int(10) unsigned DEFAULT NULL,
  `amount` decimal(15,2) NOT NULL DEFAULT '0.00',
  `date_entered` datetime DEFAULT NULL,
  `idusers` int(10) unsigned DEFAULT NULL,
  PRIMARY KEY (`idcomaker`),
  KEY `Index_loan` (`idloan`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `trandet_loan` (
  `idtrandet_loan` int(10) unsigned NOT NULL AUTO_INCREMENT,
  `idtrandet` int(10) unsigned NOT NULL DEFAULT '0',
  `idloan` int(10) unsigned NOT NULL DEFAULT '0',
  PRIMARY KEY (`idtrandet_loan`),
  UNIQUE KEY `Index_trandet` (`idtrandet`),
  KEY `Index_loan` (`idloan`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `forward_loan` (
  `idforward_loan` int(10) unsigned NOT NULL AUTO_INCREMENT,
  `idloan` int(10) unsigned NOT NULL DEFAULT '0',
  `idtrandet` int(10) unsigned NOT NULL DEFAULT '0',
  PRIMARY KEY (`idforward_loan`),
  KEY `Index_loan` (`idloan`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

-- Net proceeds of a loan voucher: deductions of previous loans and accounts.
CREATE TABLE `trandet_netproceed` (
  `idtrandet_netproceed` int(10) unsigned NOT NULL AUTO_INCREMENT,
  `idloan` int(10) unsigned NOT NULL DEFAULT '0',
  `idgl4` int(10) unsigned DEFAULT NULL,
  `idclient` int(10) unsigned DEFAULT NULL,
  `idaccount_register` int(10) unsigned DEFAULT NULL,
  `idloan_previous` int(10) unsigned DEFAULT NULL,
  `debit` decimal(15,2) NOT NULL DEFAULT '0.00',
  `credit` decimal(15,2) NOT NULL DEFAULT '0.00',
  PRIMARY KEY (`idtrandet_netproceed`),
  KEY `Index_loan` (`idloan`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

-- Post-dated checks of a loan.
CREATE TABLE `pdc` (
  `idpdc` int(10) unsigned NOT NULL AUTO_INCREMENT,
  `idloan` int(10) unsigned NOT NULL DEFAULT '0',
  `idbank` int(10) unsigned DEFAULT NULL,
  `bank_account` varchar(45) DEFAULT NULL,
  `pay_no` int(10) unsigned NOT NULL DEFAULT '0',
  `check_number` varchar(45) DEFAULT NULL,
  `check_date` date DEFAULT NULL,
  `check_amount` decimal(15,2) NOT NULL DEFAULT '0.00',
  `principal` decimal(15,2) NOT NULL DEFAULT '0.00',
  `interest` decimal(15,2) NOT NULL DEFAULT '0.00',
  `service_fee` decimal(15,2) NOT NULL DEFAULT '0.00',
  `idtran` int(10) unsigned DEFAULT NULL,
  `cleared` tinyint(1) NOT NULL DEFAULT '0',
  `deposited` tinyint(1) NOT NULL DEFAULT '0',
  `cancelled` tinyint(1) NOT NULL DEFAULT '0',
  `date_entered` datetime DEFAULT NULL,
  `idusers` int(10) unsigned DEFAULT NULL,
  PRIMARY KEY (`idpdc`),
  KEY `Index_loan` (`idloan`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

-- ---------------------------------------------------------------------------------------------
-- Billing
-- ---------------------------------------------------------------------------------------------

CREATE TABLE `trandet_billing` (
  `idtrandet_billing` int(10) unsigned NOT NULL AUTO_INCREMENT,
  `idtran` int(10) unsigned NOT NULL DEFAULT '0',
  `idclient` int(10) unsigned DEFAULT NULL,
  `total_bill` decimal(15,2) NOT NULL DEFAULT '0.00',
  `payment` decimal(15,2) NOT NULL DEFAULT '0.00',
  PRIMARY KEY (`idtrandet_billing`),
  KEY `Index_tran` (`idtran`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `trandet_billingdetail` (
  `idtrandet_billingdetail` int(10) unsigned NOT NULL AUTO_INCREMENT,
  `idtrandet_billing` int(10) unsigned NOT NULL DEFAULT '0',
  `idtran` int(10) unsigned DEFAULT NULL,
  `idclient` int(10) unsigned DEFAULT NULL,
  `idgl4` int(10) unsigned DEFAULT NULL,
  `idloan` int(10) unsigned DEFAULT NULL,
  `idaccount_register` int(10) unsigned DEFAULT NULL,
  `current_billing` decimal(15,2) NOT NULL DEFAULT '0.00',
  `arrears` decimal(15,2) NOT NULL DEFAULT '0.00',
  `billing` decimal(15,2) NOT NULL DEFAULT '0.00',
  `payment` decimal(15,2) NOT NULL DEFAULT '0.00',
  PRIMARY KEY (`idtrandet_billingdetail`),
  KEY `Index_billing` (`idtrandet_billing`),
  KEY `Index_tran` (`idtran`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

-- Billing imported from a bank file (average daily balance layout).
CREATE TABLE `trandet_billing_adb` (
  `idtrandet_billing_adb` int(10) unsigned NOT NULL AUTO_INCREMENT,
  `client_code` varchar(45) DEFAULT NULL,
  `client_name` varchar(150) DEFAULT NULL,
  `loan_ref` varchar(45) DEFAULT NULL,
  `loan_title` varchar(100) DEFAULT NULL,
  `tran_code` varchar(45) DEFAULT NULL,
  `principal` decimal(15,2) NOT NULL DEFAULT '0.00',
  `interest` decimal(15,2) NOT NULL DEFAULT '0.00',
  `arrear_principal` decimal(15,2) NOT NULL DEFAULT '0.00',
  `arrear_interest` decimal(15,2) NOT NULL DEFAULT '0.00',
  `fines` decimal(15,2) NOT NULL DEFAULT '0.00',
  `total_bill` decimal(15,2) NOT NULL DEFAULT '0.00',
  `payment` decimal(15,2) NOT NULL DEFAULT '0.00',
  `difference` decimal(15,2) NOT NULL DEFAULT '0.00',
  PRIMARY KEY (`idtrandet_billing_adb`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `trandet_not_found` (
  `idtrandet_not_found` int(10) unsigned NOT NULL AUTO_INCREMENT,
  `idtran` int(10) unsigned DEFAULT NULL,
  `code` varchar(45) DEFAULT NULL,
  `name` varchar(150) DEFAULT NULL,
  `firstname` varchar(45) DEFAULT NULL,
  `payment` decimal(12,2) DEFAULT NULL,
  `lastname` varchar(45) DEFAULT NULL,
  `midname` varchar(45) DEFAULT NULL,
  `idgl4` varchar(45) DEFAULT NULL,
  `transcode` varchar(45) DEFAULT NULL,
  `added` tinyint(1) DEFAULT NULL,
  PRIMARY KEY (`idtrandet_not_found`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `tran_billing_para` (
  `idtran_billing_para` int(10) unsigned NOT NULL AUTO_INCREMENT,
  `idtran` int(10) unsigned NOT NULL DEFAULT '0',
  `billing_date` date DEFAULT NULL,
  `idclient_type` int(10) unsigned DEFAULT NULL,
  `idgroup_area` int(10) unsigned DEFAULT NULL,
  PRIMARY KEY (`idtran_billing_para`),
  UNIQUE KEY `Index_tran` (`idtran`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `billing_info` (
  `idbilling_info` int(10) unsigned NOT NULL AUTO_INCREMENT,
  `idtran` int(10) unsigned DEFAULT NULL,
  `client_code` varchar(45) DEFAULT NULL,
  `account_name` varchar(150) DEFAULT NULL,
  `transcode` varchar(45) DEFAULT NULL,
  `amount` decimal(15,2) NOT NULL DEFAULT '0.00',
  PRIMARY KEY (`idbilling_info`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `billing_import` (
  `idbilling_import` int(10) unsigned NOT NULL AUTO_INCREMENT,
  `client_code` varchar(45) DEFAULT NULL,
  `account_name` varchar(150) DEFAULT NULL,
  `transcode` varchar(45) DEFAULT NULL,
  `amount` decimal(15,2) NOT NULL DEFAULT '0.00',
  PRIMARY KEY (`idbilling_import`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `billing_import_unique` (
  `idbilling_import_unique` int(10) unsigned NOT NULL AUTO_INCREMENT,
  `client_code` varchar(45) DEFAULT NULL,
  `account_name` varchar(150) DEFAULT NULL,
  `transcode` varchar(45) DEFAULT NULL,
  `amount` decimal(15,2) NOT NULL DEFAULT '0.00',
  PRIMARY KEY (`idbilling_import_unique`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `account_matched` (
  `idaccount_matched` int(10) unsigned NOT NULL AUTO_INCREMENT,
  `idclient` int(10) unsigned DEFAULT NULL,
  `client_code` varchar(45) DEFAULT NULL,
  `account_name` varchar(150) DEFAULT NULL,
  `idgl4` int(10) unsigned DEFAULT NULL,
  `amount` decimal(15,2) NOT NULL DEFAULT '0.00',
  PRIMARY KEY (`idaccount_matched`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `account_not_matched` (
  `idaccount_not_matched` int(10) unsigned NOT NULL AUTO_INCREMENT,
  `client_code` varchar(45) DEFAULT NULL,
  `account_name` varchar(150) DEFAULT NULL,
  `idgl4` int(10) unsigned DEFAULT NULL,
  `amount` decimal(15,2) NOT NULL DEFAULT '0.00',
  PRIMARY KEY (`idaccount_not_matched`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

-- ---------------------------------------------------------------------------------------------
-- Banks and checks
-- ---------------------------------------------------------------------------------------------

CREATE TABLE `bank` (
  `idbank` int(10) unsigned NOT NULL AUTO_INCREMENT,
  `bankname` varchar(100) NOT NULL DEFAULT '',
  `closed` tinyint(1) NOT NULL DEFAULT '0',
  `date_closed` date DEFAULT NULL,
  `date_entered` datetime DEFAULT NULL,
  `idusers` int(10) unsigned DEFAULT NULL,
  PRIMARY KEY (`idbank`),
  UNIQUE KEY `Index_bankname` (`bankname`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `bank_branch` (
  `idbank_branch` int(10) unsigned NOT NULL AUTO_INCREMENT,
  `idbank` int(10) unsigned NOT NULL DEFAULT '0',
  `branch` varchar(100) NOT NULL DEFAULT '',
  `check_type` varchar(20) DEFAULT NULL,
  `clearing_days` int(10) unsigned NOT NULL DEFAULT '0',
  `closed` tinyint(1) NOT NULL DEFAULT '0',
  `date_closed` date DEFAULT NULL,
  `date_entered` datetime DEFAULT NULL,
  `idusers` int(10) unsigned DEFAULT NULL,
  PRIMARY KEY (`idbank_branch`),
  UNIQUE KEY `Index_bank` (`idbank`,`branch`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

-- The own bank accounts of the cooperative (check issuance).
CREATE TABLE `bank_our` (
  `idbank_our` int(10) unsigned NOT NULL AUTO_INCREMENT,
  `idproject` int(10) unsigned NOT NULL DEFAULT '1',
  `bankname` varchar(100) NOT NULL DEFAULT '',
  `idgl4` int(10) unsigned DEFAULT NULL,
  `closed` tinyint(1) NOT NULL DEFAULT '0',
  `date_closed` date DEFAULT NULL,
  `date_entered` datetime DEFAULT NULL,
  `idusers` int(10) unsigned DEFAULT NULL,
  PRIMARY KEY (`idbank_our`),
  UNIQUE KEY `Index_idgl4` (`idgl4`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `check_num` (
  `idcheck_num` int(10) unsigned NOT NULL AUTO_INCREMENT,
  `idproject` int(10) unsigned NOT NULL DEFAULT '1',
  `idbank_our` int(10) unsigned DEFAULT NULL,
  `batch` int(10) unsigned NOT NULL DEFAULT '0',
  `check_num` varchar(20) NOT NULL DEFAULT '',
  `used` tinyint(1) NOT NULL DEFAULT '0',
  `cancelled` tinyint(1) NOT NULL DEFAULT '0',
  `closed` tinyint(1) NOT NULL DEFAULT '0',
  `date_closed` date DEFAULT NULL,
  `date_entered` datetime DEFAULT NULL,
  `idusers` int(10) unsigned DEFAULT NULL,
  PRIMARY KEY (`idcheck_num`),
  UNIQUE KEY `Index_bank_our` (`idbank_our`,`check_num`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

-- Checks issued (disbursements); inbank/bank_amount/page_number come from bank recon.
CREATE TABLE `check_out` (
  `idcheck_out` int(10) unsigned NOT NULL AUTO_INCREMENT,
  `idtran` int(10) unsigned DEFAULT NULL,
  `idcheck_num` int(10) unsigned DEFAULT NULL,
  `check_date` date DEFAULT NULL,
  `check_amount` decimal(15,2) NOT NULL DEFAULT '0.00',
  `payee` varchar(150) DEFAULT NULL,
  `cleared` tinyint(1) NOT NULL DEFAULT '0',
  `date_cleared` date DEFAULT NULL,
  `inbank` tinyint(1) NOT NULL DEFAULT '0',
  `bank_amount` decimal(15,2) NOT NULL DEFAULT '0.00',
  `difference` decimal(15,2) NOT NULL DEFAULT '0.00',
  `page_number` int(10) unsigned DEFAULT NULL,
  `cancelled` tinyint(1) NOT NULL DEFAULT '0',
  PRIMARY KEY (`idcheck_out`),
  KEY `Index_tran` (`idtran`),
  KEY `Index_check_num` (`idcheck_num`),
  CONSTRAINT `FK_check_out_1` FOREIGN KEY (`idtran`) REFERENCES `tran` (`idtran`) ON DELETE CASCADE
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

-- Checks received (collections).
CREATE TABLE `check_in` (
  `idcheck_in` int(10) unsigned NOT NULL AUTO_INCREMENT,
  `idtran` int(10) unsigned DEFAULT NULL,
  `idclient` int(10) unsigned DEFAULT NULL,
  `idbank` int(10) unsigned DEFAULT NULL,
  `idbank_branch` int(10) unsigned DEFAULT NULL,
  `check_number` varchar(45) DEFAULT NULL,
  `check_date` date DEFAULT NULL,
  `check_amount` decimal(15,2) NOT NULL DEFAULT '0.00',
  `check_type` varchar(20) DEFAULT NULL,
  `payee` varchar(150) DEFAULT NULL,
  `maker` varchar(150) DEFAULT NULL,
  `deposited` tinyint(1) NOT NULL DEFAULT '0',
  `date_deposited` date DEFAULT NULL,
  `cleared` tinyint(1) NOT NULL DEFAULT '0',
  `date_cleared` date DEFAULT NULL,
  `date_entered` datetime DEFAULT NULL,
  `idusers` int(10) unsigned DEFAULT NULL,
  PRIMARY KEY (`idcheck_in`),
  KEY `Index_tran` (`idtran`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `trandet_check_in` (
  `idtrandet_check_in` int(10) unsigned NOT NULL AUTO_INCREMENT,
  `idtrandet` int(10) unsigned NOT NULL DEFAULT '0',
  `idcheck_in` int(10) unsigned NOT NULL DEFAULT '0',
  PRIMARY KEY (`idtrandet_check_in`),
  KEY `Index_trandet` (`idtrandet`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `trandet_check_out` (
  `idtrandet_check_out` int(10) unsigned NOT NULL AUTO_INCREMENT,
  `idtrandet` int(10) unsigned NOT NULL DEFAULT '0',
  `idcheck_out` int(10) unsigned NOT NULL DEFAULT '0',
  PRIMARY KEY (`idtrandet_check_out`),
  KEY `Index_trandet` (`idtrandet`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `tran_bankrecon` (
  `idtran_bankrecon` int(10) unsigned NOT NULL AUTO_INCREMENT,
  `idproject` int(10) unsigned NOT NULL DEFAULT '1',
  `idbank_our` int(10) unsigned DEFAULT NULL,
  `recon_date` date DEFAULT NULL,
  `bank_balance` decimal(15,2) NOT NULL DEFAULT '0.00',
  `book_balance` decimal(15,2) NOT NULL DEFAULT '0.00',
  `idusers` int(10) unsigned DEFAULT NULL,
  `last_update` datetime DEFAULT NULL,
  PRIMARY KEY (`idtran_bankrecon`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `trandet_bankrecon` (
  `idtrandet_bankrecon` int(10) unsigned NOT NULL AUTO_INCREMENT,
  `idtran_bankrecon` int(10) unsigned NOT NULL DEFAULT '0',
  `idtrandet` int(10) unsigned DEFAULT NULL,
  `idcheck_out` int(10) unsigned DEFAULT NULL,
  `amount` decimal(15,2) NOT NULL DEFAULT '0.00',
  `inbank` tinyint(1) NOT NULL DEFAULT '0',
  PRIMARY KEY (`idtrandet_bankrecon`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

-- ---------------------------------------------------------------------------------------------
-- Dividend and patronage refund (4.1.6.8)
-- ---------------------------------------------------------------------------------------------

CREATE TABLE `dividend` (
  `iddividend` int(10) unsigned NOT NULL AUTO_INCREMENT,
  `idproject` int(10) unsigned NOT NULL DEFAULT '1',
  `idtran` int(10) unsigned DEFAULT NULL,
  `iddoc_num` int(10) unsigned DEFAULT NULL,
  `idgl4` int(10) unsigned DEFAULT NULL,
  `doc_date` date DEFAULT NULL,
  `firstmonth` date DEFAULT NULL,
  `number_months` int(10) unsigned NOT NULL DEFAULT '12',
  `allocated_income` decimal(15,2) NOT NULL DEFAULT '0.00',
  `dividend_factor` decimal(15,8) NOT NULL DEFAULT '0.00000000',
  `exclude_closed` tinyint(1) NOT NULL DEFAULT '0',
  `exclude_dlq` tinyint(1) NOT NULL DEFAULT '0',
  `posted` tinyint(1) NOT NULL DEFAULT '0',
  `cancelled` tinyint(1) NOT NULL DEFAULT '0',
  `date_created` datetime DEFAULT NULL,
  `idusers` int(10) unsigned DEFAULT NULL,
  PRIMARY KEY (`iddividend`),
  KEY `Index_tran` (`idtran`),
  KEY `Index_doc_num` (`iddoc_num`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `div_det` (
  `iddiv_det` int(10) unsigned NOT NULL AUTO_INCREMENT,
  `iddividend` int(10) unsigned NOT NULL DEFAULT '0',
  `idclient` int(10) unsigned DEFAULT NULL,
  `idaccount_register` int(10) unsigned DEFAULT NULL,
  `idgl4` int(10) unsigned DEFAULT NULL,
  `reference1` varchar(45) DEFAULT NULL,
  `mon1` decimal(15,2) NOT NULL DEFAULT '0.00',
  `mon2` decimal(15,2) NOT NULL DEFAULT '0.00',
  `mon3` decimal(15,2) NOT NULL DEFAULT '0.00',
  `mon4` decimal(15,2) NOT NULL DEFAULT '0.00',
  `mon5` decimal(15,2) NOT NULL DEFAULT '0.00',
  `mon6` decimal(15,2) NOT NULL DEFAULT '0.00',
  `mon7` decimal(15,2) NOT NULL DEFAULT '0.00',
  `mon8` decimal(15,2) NOT NULL DEFAULT '0.00',
  `mon9` decimal(15,2) NOT NULL DEFAULT '0.00',
  `mon10` decimal(15,2) NOT NULL DEFAULT '0.00',
  `mon11` decimal(15,2) NOT NULL DEFAULT '0.00',
  `mon12` decimal(15,2) NOT NULL DEFAULT '0.00',
  `average` decimal(15,2) NOT NULL DEFAULT '0.00',
  `dividend` decimal(15,2) NOT NULL DEFAULT '0.00',
  `patref` decimal(15,2) NOT NULL DEFAULT '0.00',
  `dlq` tinyint(1) NOT NULL DEFAULT '0',
  `excluded` tinyint(1) NOT NULL DEFAULT '0',
  `closed` tinyint(1) NOT NULL DEFAULT '0',
  PRIMARY KEY (`iddiv_det`),
  KEY `Index_dividend` (`iddividend`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

-- ---------------------------------------------------------------------------------------------
-- Events, attendance and election (4.1.8.7)
-- ---------------------------------------------------------------------------------------------

CREATE TABLE `events` (
  `idevents` int(10) unsigned NOT NULL AUTO_INCREMENT,
  `events_desc` varchar(45) NOT NULL DEFAULT '',
  `events_date` date NOT NULL DEFAULT '0000-00-00',
  `events_notes` varchar(300) DEFAULT NULL,
  PRIMARY KEY (`idevents`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `events_precinct` (
  `idevents_precinct` int(10) unsigned NOT NULL AUTO_INCREMENT,
  `precinct` varchar(5) NOT NULL DEFAULT '',
  PRIMARY KEY (`idevents_precinct`),
  UNIQUE KEY `Index_2` (`precinct`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `events_attendance` (
  `idevents_attendance` int(10) unsigned NOT NULL AUTO_INCREMENT,
  `idevents` int(10) unsigned NOT NULL DEFAULT '0',
  `idevents_precinct` int(10) unsigned DEFAULT NULL,
  `idclient` int(10) unsigned NOT NULL DEFAULT '0',
  PRIMARY KEY (`idevents_attendance`),
  UNIQUE KEY `Index_5` (`idevents`,`idclient`),
  KEY `FK_events_attendance_2` (`idevents_precinct`),
  KEY `FK_events_attendance_3` (`idclient`),
  KEY `FK_events_attendance_1` (`idevents`) USING BTREE,
  CONSTRAINT `FK_events_attendance_1` FOREIGN KEY (`idevents`) REFERENCES `events` (`idevents`),
  CONSTRAINT `FK_events_attendance_2` FOREIGN KEY (`idevents_precinct`) REFERENCES `events_precinct` (`idevents_precinct`),
  CONSTRAINT `FK_events_attendance_3` FOREIGN KEY (`idclient`) REFERENCES `client` (`idclient`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `events_candidate_position` (
  `idevents_candidate_position` int(10) unsigned NOT NULL AUTO_INCREMENT,
  `candidate_position` varchar(45) NOT NULL DEFAULT '',
  PRIMARY KEY (`idevents_candidate_position`),
  UNIQUE KEY `Index_2` (`candidate_position`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `events_election_candidates` (
  `idevents_election_candidates` int(10) unsigned NOT NULL AUTO_INCREMENT,
  `idevents` int(10) unsigned NOT NULL DEFAULT '0',
  `idclient` int(10) unsigned NOT NULL DEFAULT '0',
  `idevents_candidate_position` int(10) unsigned NOT NULL DEFAULT '0',
  PRIMARY KEY (`idevents_election_candidates`),
  UNIQUE KEY `Index_2` (`idevents`,`idclient`),
  KEY `FK_events_election_candidates_2` (`idevents_candidate_position`),
  CONSTRAINT `FK_events_election_candidates_2` FOREIGN KEY (`idevents_candidate_position`) REFERENCES `events_candidate_position` (`idevents_candidate_position`),
  CONSTRAINT `FK_events_election_candidates_1` FOREIGN KEY (`idevents`) REFERENCES `events` (`idevents`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `events_ballot` (
  `idevents_ballot` int(10) unsigned NOT NULL AUTO_INCREMENT,
  `idevents` int(10) unsigned NOT NULL DEFAULT '0',
  `idevents_attendance` int(10) unsigned NOT NULL DEFAULT '0',
  `iddoc_num` int(10) unsigned NOT NULL DEFAULT '0',
  PRIMARY KEY (`idevents_ballot`),
  UNIQUE KEY `Index_2` (`idevents`,`idevents_attendance`),
  KEY `FK_events_ballot_2` (`idevents_attendance`),
  CONSTRAINT `FK_events_ballot_1` FOREIGN KEY (`idevents`) REFERENCES `events` (`idevents`),
  CONSTRAINT `FK_events_ballot_2` FOREIGN KEY (`idevents_attendance`) REFERENCES `events_attendance` (`idevents_attendance`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

CREATE TABLE `events_ballot_details` (
  `idballot_details` int(10) unsigned NOT NULL AUTO_INCREMENT,
  `idevents_ballot` int(10) unsigned NOT NULL DEFAULT '0',
  `idevents_election_candidates` int(10) unsigned NOT NULL DEFAULT '0',
  `vote` tinyint(1) NOT NULL DEFAULT '0',
  PRIMARY KEY (`idballot_details`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

-- Financial analysis entries read by ModFinAnalysis.
CREATE TABLE `financial` (
  `id` int(10) unsigned NOT NULL AUTO_INCREMENT,
  `contractor_code` varchar(45) NOT NULL DEFAULT '',
  `doc_date` date DEFAULT NULL,
  `description` varchar(150) DEFAULT NULL,
  `debit` decimal(15,2) NOT NULL DEFAULT '0.00',
  `credit` decimal(15,2) NOT NULL DEFAULT '0.00',
  PRIMARY KEY (`id`)
) ENGINE=InnoDB DEFAULT CHARSET=latin1;

-- ---------------------------------------------------------------------------------------------
-- Stored procedures
-- ---------------------------------------------------------------------------------------------

DELIMITER $$

-- _tran_exist is TRUE when a tran row uses the document number (loan voucher forms).
DROP PROCEDURE IF EXISTS `proc_check_tran_exist`$$
CREATE PROCEDURE `proc_check_tran_exist`(IN _iddoc_num VARCHAR(20), OUT _tran_exist BOOLEAN)
BEGIN
  DECLARE _COUNT INTEGER DEFAULT 0;
  SELECT count(*) INTO _COUNT FROM tran WHERE iddoc_num = _iddoc_num;
  IF (_COUNT > 0) THEN
    SET _tran_exist = TRUE;
  ELSE
    SET _tran_exist = FALSE;
  END IF;
END$$

-- ACCOUNT_EXIST is 1 when the level-4 account lies under the level-3 account.
DROP PROCEDURE IF EXISTS `proc_check_third_level`$$
CREATE PROCEDURE `proc_check_third_level`(IN idgl3_in VARCHAR(20), IN idgl4_in VARCHAR(20), OUT ACCOUNT_EXIST INT)
BEGIN
  IF EXISTS(SELECT * FROM gl4 WHERE idgl3 = idgl3_in AND idgl4 = idgl4_in) THEN
    SELECT 1 INTO ACCOUNT_EXIST;
  ELSE
    SELECT 0 INTO ACCOUNT_EXIST;
  END IF;
END$$

-- Balance (credit - debit) of one account register under one account, of posted, not cancelled
-- transactions up to and including dEnddate.
DROP PROCEDURE IF EXISTS `proc_account_balance`$$
CREATE PROCEDURE `proc_account_balance`(IN idaccount_register VARCHAR(20), IN idgl4 VARCHAR(20),
                                        IN dEnddate DATE, OUT account_balance DOUBLE)
BEGIN
  SELECT IFNULL(SUM(td.credit) - SUM(td.debit), 0) INTO account_balance
    FROM trandet td
    LEFT JOIN tran t ON t.idtran = td.idtran
    LEFT JOIN trandet_account tl ON tl.idtrandet = td.idtrandet
   WHERE tl.idaccount_register = idaccount_register
     AND td.idgl4 = idgl4
     AND t.posted = '1'
     AND t.cancelled = '0'
     AND t.doc_date <= dEnddate;
END$$

-- client_closed is 1 when the member is closed.
DROP PROCEDURE IF EXISTS `proc_check_client_closed`$$
CREATE PROCEDURE `proc_check_client_closed`(IN idclient VARCHAR(20), OUT client_closed BIT)
BEGIN
  SET client_closed = 0;
  SELECT IF(c.closed = 1, 1, 0) INTO client_closed FROM client c WHERE c.idclient = idclient LIMIT 1;
END$$

-- The share accounts of the members of a project under one account, for the dividend and patronage
-- refund computation.  SORT_BY is the ORDER BY clause the form passes.
DROP PROCEDURE IF EXISTS `proc_dividend`$$
CREATE PROCEDURE `proc_dividend`(IN PROJECT VARCHAR(20), IN IDGL4 VARCHAR(20), IN SORT_BY VARCHAR(100))
BEGIN
  DECLARE _sort VARCHAR(100) DEFAULT '';
  IF SORT_BY IN ('ORDER BY c.client_code', 'ORDER BY c.account_name') THEN
    SET _sort = SORT_BY;
  ELSE
    SET _sort = 'ORDER BY c.client_code';
  END IF;
  EXECUTE IMMEDIATE CONCAT(
    'SELECT c.idclient, ar.idaccount_register, ar.idgl4, d.doc_num AS reference, ',
    'c.client_code, c.account_name, g.short_name, c.closed ',
    'FROM account_register ar ',
    'LEFT JOIN client c ON c.idclient = ar.idclient ',
    'LEFT JOIN gl4 g ON g.idgl4 = ar.idgl4 ',
    'LEFT JOIN doc_num d ON d.iddoc_num = ar.iddoc_num ',
    'WHERE ar.idproject = ? AND ar.idgl4 = ? ', _sort)
    USING PROJECT, IDGL4;
END$$

DELIMITER ;

-- ---------------------------------------------------------------------------------------------
-- Seed rows: what a fresh install reads at start.  No licence: installation stays empty and
-- every sys_variable value is blank (frmLogin blanks them again after restoring this file).
-- ---------------------------------------------------------------------------------------------

-- The forward-balance date lies before the unregistered valid date (2010-08-31) that caps the
-- system date, so a past period between the two can be set.
INSERT INTO `project` (`idproject`,`project_name`,`initial_mode`,`forward_balance_date`,`forward_lock`,`date_entered`,`idusers`) VALUES
  (1,'MAIN',1,'2010-01-01',0,NOW(),1);

-- The project's withdrawal and admin-fee accounts (Withdrawal fund and admin fee set-up update it).
INSERT INTO `project_var` (`idproject`) VALUES (1);

INSERT INTO `gl1` (`idgl1`,`gl1_code`,`gl1_name`) VALUES
  (1,'1','ASSETS'),(2,'2','LIABILITIES'),(3,'3','EQUITY'),(4,'4','INCOME'),(5,'5','EXPENSES');

INSERT INTO `consolidated_level1` (`gl1_name`) VALUES
  ('ASSETS'),('LIABILITIES'),('FUND CONTRIBUTIONS'),('EQUITY'),('INCOME'),('EXPENSES');

INSERT INTO `undivided_profits` (`undivided_profits_title`) VALUES
  ('UNDIVIDED PROFITS - BEGINNING'),('UNDIVIDED PROFITS - CURRENT');

-- Document types: descriptions are what GetDocTypeID looks up; ids 5 and 6 are the forward
-- balance types and 12 closing entries, which the financial statements leave out.
INSERT INTO `doc_type` (`iddoc_type`,`doc_type`,`description`) VALUES
  (1,'LA','LOAN APPLICATION'),
  (2,'OR','CASH COLLECTION'),
  (3,'CV','CASH DISBURSEMENT'),
  (4,'JV','JOURNAL VOUCHER'),
  (5,'FL','FORWARD BALANCE LOAN'),
  (6,'FB','FORWARD BALANCE CREDIT'),
  (7,'AR','ACCOUNT REGISTER'),
  (8,'SW','SAVINGS WITHDRAWAL'),
  (9,'BS','BILLING STATEMENT'),
  (10,'CD','CASH DISBURSEMENT-CASH'),
  (11,'DM','DM/CM'),
  (12,'CE','CLOSING ENTRY'),
  (13,'SI','SAVINGS INTEREST'),
  (14,'DV','DIVIDEND'),
  (15,'PR','PATRONAGE REFUND'),
  (16,'PJ','PURCHASE JOURNAL'),
  (17,'SJ','SALES JOURNAL'),
  (18,'BA','BALLOT');

INSERT INTO `modepayment` (`idmodepayment`,`modepayment`,`days`) VALUES
  (1,'DAILY',1),(2,'WEEKLY',7),(3,'SEMI-MONTHLY',15),(4,'MONTHLY',30),(5,'QUARTERLY',90),
  (6,'SEMI-ANNUAL',180),(7,'ANNUAL',360),(8,'LUMPSUM',0);

INSERT INTO `gender` (`idgender`,`gender`) VALUES (1,'MALE'),(2,'FEMALE');

INSERT INTO `civil_status` (`idcivil_status`,`civil_status`) VALUES
  (1,'SINGLE'),(2,'MARRIED'),(3,'WIDOWED'),(4,'SEPARATED');

INSERT INTO `product` (`product_code`,`product_name`) VALUES
  ('SL4500','PririBex'),('ML1000','Member Ledger Printing 1.0');

-- The rights GetAddRight asks for, plus the ones the Database Update routines add.
INSERT INTO `access` (`access`) VALUES
  ('FILE-CHART OF ACCOUNTS'),('FILE-CLIENT'),('FILE-COLLECTOR'),
  ('TRANSACTION-ACCOUNT REGISTER'),('TRANSACTION-BILLING'),('TRANSACTION-CASH COLLECTION'),
  ('TRANSACTION-CASH DISBURSEMENT'),('TRANSACTION-FORWARD BALANCE'),('TRANSACTION-JOURNAL VOUCHER'),
  ('TRANSACTION-LOAN APPLICATION'),('TRANSACTION-PURCHASE JOURNAL'),('TRANSACTION-SAVINGS WITHDRAWAL'),
  ('VERIFIER-CLIENT VERIFICATION'),('EVENTS'),('PRIVACY ACCOUNT'),
  ('TRANSACTION-SALES JOURNAL'),('DOCUMENT ISSUANCE'),('CHECK ISSUANCE'),('ADJUSTMENT GENERATOR'),('LOAN BALANCE');

-- The administrator: login admin (its MariaDB account is granted by the root login of frmLogin).
INSERT INTO `users` (`idusers`,`user_login`,`user_name`,`initial`,`position`,`admin`,`closed`,`blocked`,`collector_change`,`date_created`,`last_update`) VALUES
  (1,'admin','ADMINISTRATOR','ADM','ADMINISTRATOR',1,0,0,1,NOW(),NOW());

INSERT INTO `user_access` (`idproject`,`idaccess`,`idusers`,`add_right`)
  SELECT 1, `idaccess`, 1, 1 FROM `access`;

-- Menu options: the optional menus the code checks by name; on by default, except those the
-- Database Update routines add switched off.
INSERT INTO `menu_options` (`menu_name`,`description`,`accessibility`) VALUES
  ('Loan Application','Loan application.',1),
  ('Loan Application - 2','Loan application - 2.',1),
  ('Loan Application - DM/CM','Loan application with DM/CM.',1),
  ('Loan Application - Restructure','Loan application for restructured loans.',1),
  ('Loan Application - Housing','Loan application for housing loan.\r\n',1),
  ('Loan Application - Modified Diminishing','Loan application for modified diminishing balance.\r\n',1),
  ('Loan Application - Car','Loan application for Car loan.\r\n',1),
  ('Loan Application - With Benefits Deduction','Loan application with benefits deduction.',1),
  ('Loan Application - With Share','Loan application with added share and savings field\r\n for included in amortization',0),
  ('Loan Application - ZALVATIA 2','Loan application with DM/CM, second design (variable dates, credit account).',1),
  ('Loan Application - DM/CM Straight','Loan application with DM/CM, first design.',0),
  ('Loan Application - Restructure 2','Loan application for restructured loans, second design.',1),
  ('Loan Application - Restructure Straight','Loan application for restructured loans, first design.',0),
  ('Loan Application - Straight','Loan application, first design.',0),
  ('Loan Application New','Loan application opened from the Loan List.',0),
  ('Account Verification','Account Verification.',1),
  ('Account Verification - 2','Account Verification - 2.',1),
  ('Account Verification - 3','Account Verification - 3.\r\n',1),
  ('Account Verification - 4','Account Verification - 4.\r\n',1),
  ('Account Verification - 5','Account Verification - 5.\r\n',1),
  ('Savings Interest','Savings interest computation.',1),
  ('Savings Interest - 3','Savings interest computation - 3.',1),
  ('Savings Interest Accrued','Accrued savings interest.',1),
  ('Damayan Computation','Damayan distribution.',1),
  ('Cash Collection','Cash collection.',1),
  ('Cash Collection - 2','Cash collection - 2.',1),
  ('Cash Collection - 3','Cash collection - 3.',1),
  ('Billing List - 2','Billing list - 2.',1),
  ('Batch PDC Payment','Batch payment of post-dated checks.',1),
  ('Events','Events, attendance and election.',1),
  ('Financial Statements','Consolidated Financial Statements.\r\n',0),
  ('Financial Statements/Reports','Financial Statements and Reports created for QuaneBex Provident Fund.',0);

-- Every setting the code reads or writes by name, blank as on a fresh install.
INSERT INTO `sys_variable` (`variable_name`,`variable_values`) VALUES
  ('client_code',''),('company_name',''),('company_address1',''),('company_address2',''),
  ('company_address3',''),('company_country',''),('region',''),('firstname',''),('email',''),('tin',''),
  ('pw',''),('subscription_plan',''),('backup_location',''),('system_date',''),
  ('allow_past_period',''),('allow_future_date',''),('allow_users_change_date',''),
  ('past_period_date',''),('future_date',''),
  ('billing_last_name',''),('billing_middle_name',''),
  ('excess_amount_from',''),('excess_amount_to',''),
  ('import_account_name',''),('import_amount',''),('import_client_code',''),
  ('interest_interface',''),
  ('loan_variable_date_1stHalf',''),('loan_variable_date_2ndHalf',''),('loan_variable_date_checkbox',''),
  ('project_privacy_account_1',''),('project_privacy_account_2',''),('project_privacy_account_3',''),
  ('project_privacy_account_amount',''),('project_privacy_account_amount2',''),
  ('project_privacy_account_amount3',''),('project_privacy_account_check',''),
  ('licensekey_accountbalancewithgender',''),('licensekey_ara',''),('licensekey_bankrecon',''),
  ('licensekey_clientlistallfields',''),('licensekey_consolidatedfinancial',''),
  ('licensekey_consolidatedincome',''),('licensekey_dailyloan',''),('licensekey_fcyearlycomparative',''),
  ('licensekey_gldetailed',''),('licensekey_itemizedschedassets',''),('licensekey_maturedloans',''),
  ('licensekey_maturedloansall',''),('licensekey_memberledger',''),('licensekey_nodeductions',''),
  ('licensekey_nomovement',''),('licensekey_orreprint',''),('licensekey_overdeductions',''),
  ('licensekey_underdeductions',''),('licensekey_unposted',''),('licensekey_verification5',''),
  ('licensekey_verification8',''),('licensekey_withdrawalholdout',''),('licensekey_withdrawalholdout2','');

SET FOREIGN_KEY_CHECKS = 1;
