-- 016 EnviarCorreosPorSQLServer: Database Mail (msdb) as the SQL Server stand-in uses it for sp_send_dbmail.
-- The profile the code names, with the account its messages are sent from; the SMTP server is the
-- stand-in's setting (env ESCOLAR_SMTP, default 127.0.0.1:2525).
CREATE TABLE IF NOT EXISTS sysmail_profile (
  profile_id INT NOT NULL PRIMARY KEY,
  name VARCHAR(128) NOT NULL UNIQUE,
  email_address VARCHAR(128) NOT NULL,
  display_name VARCHAR(128) NULL,
  is_default BIT NOT NULL DEFAULT 0
);

INSERT IGNORE INTO sysmail_profile (profile_id, name, email_address, display_name, is_default)
VALUES (1, 'SQL-Server-Mail', 'escolar@localhost', 'Escolar', 1);

-- Every message sp_send_dbmail takes, with sent_status 'sent' or 'failed' (msdb's sysmail_allitems).
CREATE TABLE IF NOT EXISTS sysmail_allitems (
  mailitem_id INT AUTO_INCREMENT PRIMARY KEY,
  profile_id INT NOT NULL,
  recipients TEXT NULL,
  copy_recipients TEXT NULL,
  blind_copy_recipients TEXT NULL,
  subject VARCHAR(255) NULL,
  body LONGTEXT NULL,
  body_format VARCHAR(20) NULL,
  file_attachments TEXT NULL,
  sent_status VARCHAR(8) NOT NULL,
  send_request_date DATETIME NOT NULL
);
