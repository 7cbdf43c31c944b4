-- Database of the daemon engine, the embedded engine 5 (the VistaDB stand-in on SQLite).
-- Dates are TEXT: the code writes them as 'yyyy/MM/dd HH:mm:ss' and reads them back through Convert.
-- Columns and types follow the row classes of MascotLib; keys are handed out by the code (MAX+1, label).
-- Every other column is nullable: inserts name only the fields that are set.
CREATE TABLE IF NOT EXISTS Mascot_Daemon_Tasks (
  task_UID INTEGER NOT NULL PRIMARY KEY,
  task_label TEXT NULL,
  parameter_set TEXT NULL,
  import_filter TEXT NULL,
  filter_options TEXT NULL,
  filter_fields TEXT NULL,
  export_fields TEXT NULL,
  schedule_type TEXT NULL,
  new_files_only INTEGER NULL,
  sub_directories INTEGER NULL,
  start_time TEXT NULL,
  start_after TEXT NULL,
  monitor_directory TEXT NULL,
  monitor_filename TEXT NULL,
  follow_up INTEGER NULL,
  fu_score INTEGER NULL,
  fu_repeat INTEGER NULL,
  fu_number INTEGER NULL,
  fu_interval TEXT NULL,
  fu_move INTEGER NULL,
  fu_discard INTEGER NULL,
  fu_task TEXT NULL,
  task_status TEXT NULL,
  user_name TEXT NULL,
  computer_name TEXT NULL,
  auto_print INTEGER NULL,
  pre_task_command TEXT NULL,
  pre_task_wait INTEGER NULL,
  pre_task_halt INTEGER NULL,
  pre_search_command TEXT NULL,
  pre_search_wait INTEGER NULL,
  pre_search_halt INTEGER NULL,
  post_search_command TEXT NULL,
  post_search_wait INTEGER NULL,
  post_search_halt INTEGER NULL,
  post_task_command TEXT NULL,
  post_task_wait INTEGER NULL,
  post_task_halt INTEGER NULL,
  action_request TEXT NULL,
  action_response TEXT NULL,
  merge_data_files INTEGER NULL,
  search_priority INTEGER NULL,
  mascot_user_id TEXT NULL,
  msm_user_name TEXT NULL,
  msm_group_name TEXT NULL
);

CREATE TABLE IF NOT EXISTS Mascot_Daemon_Files (
  file_number INTEGER NOT NULL PRIMARY KEY,
  task_UID INTEGER NULL,
  file_name TEXT NULL,
  next_action TEXT NULL,
  file_comment TEXT NULL,
  file_size INTEGER NULL,
  size_checked TEXT NULL,
  intermediate TEXT NULL,
  sample_number INTEGER NULL,
  mascot_task_id TEXT NULL,
  peak_list TEXT NULL,
  result_number INTEGER NULL
);

CREATE TABLE IF NOT EXISTS Mascot_Daemon_Results (
  result_number INTEGER NOT NULL PRIMARY KEY,
  task_UID INTEGER NULL,
  accession TEXT NULL,
  hit_mass INTEGER NULL,
  hit_score INTEGER NULL,
  title_text TEXT NULL,
  seq_database TEXT NULL,
  input_data_file TEXT NULL,
  result_url TEXT NULL,
  submitted TEXT NULL,
  returned TEXT NULL,
  result_comment TEXT NULL,
  auto_print INTEGER NULL,
  distiller_project TEXT NULL,
  event_log_message TEXT NULL,
  mascot_task_id TEXT NULL
);

CREATE TABLE IF NOT EXISTS Mascot_Daemon_Events (
  event_number INTEGER NOT NULL PRIMARY KEY,
  user_name TEXT NULL,
  computer_name TEXT NULL,
  event_type TEXT NULL,
  date_time TEXT NULL,
  task_number INTEGER NULL,
  task_label TEXT NULL,
  data_file TEXT NULL,
  message TEXT NULL
);

CREATE TABLE IF NOT EXISTS Mascot_Daemon_Parameters (
  parameter_set_label TEXT NOT NULL PRIMARY KEY,
  COM TEXT NULL,
  SEG REAL NULL,
  TOL REAL NULL,
  TOLU TEXT NULL,
  ITOL REAL NULL,
  ITOLU TEXT NULL,
  PFA INTEGER NULL,
  DB TEXT NULL,
  MODS TEXT NULL,
  MASS TEXT NULL,
  CLE TEXT NULL,
  SEARCH TEXT NULL,
  USERNAME TEXT NULL,
  USEREMAIL TEXT NULL,
  CHARGE TEXT NULL,
  REPORT INTEGER NULL,
  TARGET_FDR_PERCENT TEXT NULL,
  OVERVIEW TEXT NULL,
  FORMAT TEXT NULL,
  IT_MODS TEXT NULL,
  PRECURSOR REAL NULL,
  TAXONOMY TEXT NULL,
  REPTYPE TEXT NULL,
  ICAT TEXT NULL,
  INSTRUMENT TEXT NULL,
  QUANTITATION TEXT NULL,
  CROSSLINKING TEXT NULL,
  PEP_ISOTOPE_ERROR INTEGER NULL,
  DECOY TEXT NULL,
  ERRORTOLERANT TEXT NULL,
  ET_CLASSIFICATIONS TEXT NULL,
  PERCOLATE TEXT NULL,
  ML_ADAPTER_PARAM TEXT NULL,
  msuser_name TEXT NULL,
  msgroup_name TEXT NULL,
  mascot_server TEXT NULL,
  last_modified TEXT NULL
);

CREATE TABLE IF NOT EXISTS Mascot_Daemon_Heartbeat (
  row_number INTEGER NOT NULL PRIMARY KEY,
  computer_name TEXT NULL,
  last_modified TEXT NULL
);

CREATE TABLE IF NOT EXISTS Mascot_Daemon_DB_ver (
  sVersion TEXT NULL
);
DELETE FROM Mascot_Daemon_DB_ver;
INSERT INTO Mascot_Daemon_DB_ver (sVersion) VALUES ('2.5.0.9');
