-- Stand-in for the help-desk web service's store of corporate logins (see AuthenticationClient.vb).
CREATE TABLE IF NOT EXISTS corporate_login_users (
    login_name text PRIMARY KEY,
    password bytea NOT NULL,
    created_by text NOT NULL,
    transaction_password bytea NOT NULL
);
