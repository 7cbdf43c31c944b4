-- Database of the daemon engine, MariaDB (engine 2, through ODBC).
-- Columns and types follow the row classes of MascotLib; keys are handed out by the code (MAX+1, label).
-- Every other column is nullable: inserts name only the fields that are set.
CREATE TABLE IF NOT EXISTS Mascot_Daemon_Tasks (
  task_UID INT NOT NULL PRIMARY KEY,
  task_label VARCHAR(255) NULL,
  parameter_set VARCHAR(255) NULL,
  import_filter VARCHAR(255) NULL,
  filter_options TEXT NULL,
  filter_fields TEXT NULL,
  export_fields TEXT NULL,
  schedule_type VARCHAR(50) NULL,
  new_files_only TINYINT NULL,
  sub_directories TINYINT NULL,
  start_time DATETIME NULL,
  start_after VARCHAR(255) NULL,
  monitor_directory TEXT NULL,
  monitor_filename TEXT NULL,
  follow_up SMALLINT NULL,
  fu_score INT NULL,
  fu_repeat TINYINT NULL,
  fu_number INT NULL,
  fu_interval VARCHAR(50) NULL,
  fu_move TINYINT NULL,
  fu_discard TINYINT NULL,
  fu_task VARCHAR(255) NULL,
  task_status VARCHAR(50) NULL,
  user_name VARCHAR(255) NULL,
  computer_name VARCHAR(255) NULL,
  auto_print TINYINT NULL,
  pre_task_command TEXT NULL,
  pre_task_wait TINYINT NULL,
  pre_task_halt TINYINT NULL,
  pre_search_command TEXT NULL,
  pre_search_wait TINYINT NULL,
  pre_search_halt TINYINT NULL,
  post_search_command TEXT NULL,
  post_search_wait TINYINT NULL,
  post_search_halt TINYINT NULL,
  post_task_command TEXT NULL,
  post_task_wait TINYINT NULL,
  post_task_halt TINYINT NULL,
  action_request VARCHAR(50) NULL,
  action_response TEXT NULL,
  merge_data_files TINYINT NULL,
  search_priority SMALLINT NULL,
  mascot_user_id VARCHAR(255) NULL,
  msm_user_name VARCHAR(255) NULL,
  msm_group_name VARCHAR(255) NULL
);

CREATE TABLE IF NOT EXISTS Mascot_Daemon_Files (
  file_number INT NOT NULL PRIMARY KEY,
  task_UID INT NULL,
  file_name TEXT NULL,
  next_action DATETIME NULL,
  file_comment TEXT NULL,
  file_size INT NULL,
  size_checked DATETIME NULL,
  intermediate TEXT NULL,
  sample_number INT NULL,
  mascot_task_id VARCHAR(255) NULL,
  peak_list TEXT NULL,
  result_number INT NULL
);

CREATE TABLE IF NOT EXISTS Mascot_Daemon_Results (
  result_number INT NOT NULL PRIMARY KEY,
  task_UID INT NULL,
  accession VARCHAR(255) NULL,
  hit_mass INT NULL,
  hit_score INT NULL,
  title_text VARCHAR(255) NULL,
  seq_database VARCHAR(255) NULL,
  input_data_file TEXT NULL,
  result_url TEXT NULL,
  submitted DATETIME NULL,
  returned DATETIME NULL,
  result_comment TEXT NULL,
  auto_print TINYINT NULL,
  distiller_project TEXT NULL,
  event_log_message MEDIUMTEXT NULL,
  mascot_task_id VARCHAR(255) NULL
);

CREATE TABLE IF NOT EXISTS Mascot_Daemon_Events (
  event_number INT NOT NULL PRIMARY KEY,
  user_name VARCHAR(255) NULL,
  computer_name VARCHAR(255) NULL,
  event_type VARCHAR(50) NULL,
  date_time DATETIME NULL,
  task_number INT NULL,
  task_label VARCHAR(255) NULL,
  data_file TEXT NULL,
  message TEXT NULL
);

CREATE TABLE IF NOT EXISTS Mascot_Daemon_Parameters (
  parameter_set_label VARCHAR(255) NOT NULL PRIMARY KEY,
  COM TEXT NULL,
  SEG FLOAT NULL,
  TOL FLOAT NULL,
  TOLU VARCHAR(50) NULL,
  ITOL FLOAT NULL,
  ITOLU VARCHAR(50) NULL,
  PFA INT NULL,
  DB TEXT NULL,
  MODS TEXT NULL,
  MASS VARCHAR(50) NULL,
  CLE VARCHAR(255) NULL,
  SEARCH VARCHAR(50) NULL,
  USERNAME VARCHAR(255) NULL,
  USEREMAIL VARCHAR(255) NULL,
  CHARGE VARCHAR(50) NULL,
  REPORT INT NULL,
  TARGET_FDR_PERCENT VARCHAR(50) NULL,
  OVERVIEW VARCHAR(50) NULL,
  FORMAT VARCHAR(255) NULL,
  IT_MODS TEXT NULL,
  PRECURSOR FLOAT NULL,
  TAXONOMY VARCHAR(255) NULL,
  REPTYPE VARCHAR(50) NULL,
  ICAT VARCHAR(50) NULL,
  INSTRUMENT VARCHAR(255) NULL,
  QUANTITATION VARCHAR(255) NULL,
  CROSSLINKING VARCHAR(255) NULL,
  PEP_ISOTOPE_ERROR INT NULL,
  DECOY VARCHAR(50) NULL,
  ERRORTOLERANT VARCHAR(50) NULL,
  ET_CLASSIFICATIONS TEXT NULL,
  PERCOLATE VARCHAR(50) NULL,
  ML_ADAPTER_PARAM TEXT NULL,
  msuser_name VARCHAR(255) NULL,
  msgroup_name VARCHAR(255) NULL,
  mascot_server TEXT NULL,
  last_modified DATETIME NULL
);

CREATE TABLE IF NOT EXISTS Mascot_Daemon_Heartbeat (
  `row_number` INT NOT NULL PRIMARY KEY,
  computer_name VARCHAR(255) NULL,
  last_modified DATETIME NULL
);

CREATE TABLE IF NOT EXISTS Mascot_Daemon_DB_ver (
  sVersion VARCHAR(50) NULL
);
DELETE FROM Mascot_Daemon_DB_ver;
INSERT INTO Mascot_Daemon_DB_ver (sVersion) VALUES ('2.5.0.9');
