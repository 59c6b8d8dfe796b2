-- The tables and columns that the User Account Policies page uses. Safe to apply again.

-- T-SQL joins strings with +.
DROP OPERATOR IF EXISTS + (text, text);
CREATE OPERATOR + (LEFTARG = text, RIGHTARG = text, FUNCTION = textcat);

CREATE TABLE IF NOT EXISTS UserAccounts (
    UserID text PRIMARY KEY,
    FirstName text,
    Surname text
);

-- ADSecurityGroup: '1' for an Active Directory group, '0' for a local one.
CREATE TABLE IF NOT EXISTS SecurityGroups (
    SecurityGroupID serial PRIMARY KEY,
    SecurityGroupName text NOT NULL,
    ADSecurityGroup text NOT NULL DEFAULT '0'
);

-- Policies are applied in DisplayOrder.
CREATE TABLE IF NOT EXISTS UserAccountPolicies (
    UserAccountPolicyID serial PRIMARY KEY,
    PolicyName text NOT NULL,
    PolicyDescription text NOT NULL DEFAULT '',
    Enabled boolean NOT NULL DEFAULT true,
    DisplayOrder integer NOT NULL DEFAULT 0
);

-- Whom a policy applies to: a user (UserID), a security group (SecurityGroupID), or all users and
-- security groups (UserID '0' and SecurityGroupID 0).
CREATE TABLE IF NOT EXISTS UserAccountPoliciesACL (
    UserAccountPolicyID integer NOT NULL,
    UserID text,
    SecurityGroupID integer NOT NULL DEFAULT 0
);

-- The security administrator roles that each user holds, such as 'PS User Account Policies'.
CREATE TABLE IF NOT EXISTS SecurityAdminRoles (
    UserID text NOT NULL,
    RoleName text NOT NULL
);

-- Each user's saved paging and page size of a grid, for each screen resolution.
CREATE TABLE IF NOT EXISTS GridSettings (
    UserID text NOT NULL,
    GridName text NOT NULL,
    ScreenResolution text NOT NULL,
    AllowPaging boolean NOT NULL,
    PageSize integer NOT NULL
);
