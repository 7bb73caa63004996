/*
 * Contract for the current user as an IPrincipal: login state, identity details, logout, the right
 * manager, and a map of user Guids to names.
 */
using Lorvinix.Contracts.Share;
using System;
using System.Collections.Generic;
using System.Security.Principal;

public interface IUserManager : IPrincipal {
  Boolean isLogin { get; }

  Guid getUserGID();
  string getUserName();
  string getUserGroup();
  ISuccessFailResult logout(bool exitApplication);
  IRightManager getRightManager();

  ISuccessFailResult<Dictionary<Guid, string>> getUserGIDNameDict();
}
